<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Zahlungsarten
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Zahlungsarten))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.TextBox_Bezeichnung = New System.Windows.Forms.TextBox()
        Me.btn_all = New System.Windows.Forms.Button()
        Me.btn_zvtkonfig = New System.Windows.Forms.Button()
        Me.Panel_NoInfoPrint = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioButton_bar = New System.Windows.Forms.RadioButton()
        Me.TextBox_Prozente = New System.Windows.Forms.TextBox()
        Me.RadioButton_unbar = New System.Windows.Forms.RadioButton()
        Me.CheckBox_Prozentabzug = New System.Windows.Forms.CheckBox()
        Me.CheckBox_aufZimmer = New System.Windows.Forms.CheckBox()
        Me.lbl_prozente = New System.Windows.Forms.Label()
        Me.CheckBox_variableProzente = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ausserhaus = New System.Windows.Forms.CheckBox()
        Me.CheckBox_gegebenrueckgeld = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Infoprint = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kassenlade = New System.Windows.Forms.CheckBox()
        Me.TextBox_Exemplare = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label_Zahlungsterminal = New System.Windows.Forms.Label()
        Me.TextBox_Prefix = New System.Windows.Forms.TextBox()
        Me.lbl_Rechnungsprefix = New System.Windows.Forms.Label()
        Me.ComboBox_Zahlungsterminal = New System.Windows.Forms.ComboBox()
        Me.TextBox_BeschriftungAmBon = New System.Windows.Forms.TextBox()
        Me.lbl_Zahlungsinfotext = New System.Windows.Forms.Label()
        Me.ComboBox_Formular = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_bondrucker = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox_Berechtigung = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl_bezeichnung = New System.Windows.Forms.Label()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.btn_standard = New System.Windows.Forms.Button()
        Me.ListView_Zahlungsarten = New System.Windows.Forms.ListView()
        Me.ContextMenuZahlarten = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.Panel_Standarddrucker = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_DruckerVerwenden = New System.Windows.Forms.Button()
        Me.lbl_Titel = New System.Windows.Forms.Label()
        Me.ComboBox_Standarddrucker = New System.Windows.Forms.ComboBox()
        Me.CheckBox_ZeigeTischSplitt = New System.Windows.Forms.CheckBox()
        Me.CheckBox_OffenePosten = New System.Windows.Forms.CheckBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CheckBox_IstLieferschein = New System.Windows.Forms.CheckBox()
        Me.Panel_NoInfoPrint.SuspendLayout()
        Me.ContextMenuZahlarten.SuspendLayout()
        Me.Panel_Standarddrucker.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_loeschen.Enabled = False
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschen.ForeColor = System.Drawing.Color.White
        Me.btn_loeschen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_loeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen.Location = New System.Drawing.Point(153, 577)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(169, 35)
        Me.btn_loeschen.TabIndex = 95
        Me.btn_loeschen.Text = " zahlart löschen"
        Me.btn_loeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'TextBox_Bezeichnung
        '
        Me.TextBox_Bezeichnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Bezeichnung.Location = New System.Drawing.Point(153, 322)
        Me.TextBox_Bezeichnung.Name = "TextBox_Bezeichnung"
        Me.TextBox_Bezeichnung.Size = New System.Drawing.Size(435, 24)
        Me.TextBox_Bezeichnung.TabIndex = 1
        '
        'btn_all
        '
        Me.btn_all.BackColor = System.Drawing.Color.White
        Me.btn_all.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_all.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_all.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_all.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_all.Location = New System.Drawing.Point(392, 352)
        Me.btn_all.Name = "btn_all"
        Me.btn_all.Size = New System.Drawing.Size(196, 27)
        Me.btn_all.TabIndex = 143
        Me.btn_all.Text = " jeder Zahlart zuordnen"
        Me.btn_all.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_all.UseVisualStyleBackColor = False
        '
        'btn_zvtkonfig
        '
        Me.btn_zvtkonfig.BackColor = System.Drawing.Color.White
        Me.btn_zvtkonfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_zvtkonfig.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_zvtkonfig.Image = My.Resources.Resources.zahnrad
        Me.btn_zvtkonfig.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_zvtkonfig.Location = New System.Drawing.Point(392, 541)
        Me.btn_zvtkonfig.Name = "btn_zvtkonfig"
        Me.btn_zvtkonfig.Size = New System.Drawing.Size(196, 27)
        Me.btn_zvtkonfig.TabIndex = 142
        Me.btn_zvtkonfig.Text = " ZVT Konfiguration"
        Me.btn_zvtkonfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_zvtkonfig.UseVisualStyleBackColor = False
        Me.btn_zvtkonfig.Visible = False
        '
        'Panel_NoInfoPrint
        '
        Me.Panel_NoInfoPrint.Controls.Add(Me.Label5)
        Me.Panel_NoInfoPrint.Controls.Add(Me.RadioButton_bar)
        Me.Panel_NoInfoPrint.Controls.Add(Me.TextBox_Prozente)
        Me.Panel_NoInfoPrint.Controls.Add(Me.RadioButton_unbar)
        Me.Panel_NoInfoPrint.Controls.Add(Me.CheckBox_Prozentabzug)
        Me.Panel_NoInfoPrint.Controls.Add(Me.CheckBox_aufZimmer)
        Me.Panel_NoInfoPrint.Controls.Add(Me.lbl_prozente)
        Me.Panel_NoInfoPrint.Controls.Add(Me.CheckBox_variableProzente)
        Me.Panel_NoInfoPrint.Controls.Add(Me.CheckBox_ausserhaus)
        Me.Panel_NoInfoPrint.Controls.Add(Me.CheckBox_gegebenrueckgeld)
        Me.Panel_NoInfoPrint.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_NoInfoPrint.Location = New System.Drawing.Point(627, 430)
        Me.Panel_NoInfoPrint.Name = "Panel_NoInfoPrint"
        Me.Panel_NoInfoPrint.Size = New System.Drawing.Size(327, 196)
        Me.Panel_NoInfoPrint.TabIndex = 100
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(-1, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 19)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "Verrechnung:"
        '
        'RadioButton_bar
        '
        Me.RadioButton_bar.AutoSize = True
        Me.RadioButton_bar.Location = New System.Drawing.Point(149, -1)
        Me.RadioButton_bar.Name = "RadioButton_bar"
        Me.RadioButton_bar.Size = New System.Drawing.Size(47, 23)
        Me.RadioButton_bar.TabIndex = 70
        Me.RadioButton_bar.TabStop = True
        Me.RadioButton_bar.Text = "bar"
        Me.RadioButton_bar.UseVisualStyleBackColor = True
        '
        'TextBox_Prozente
        '
        Me.TextBox_Prozente.Location = New System.Drawing.Point(219, 25)
        Me.TextBox_Prozente.MaxLength = 4
        Me.TextBox_Prozente.Name = "TextBox_Prozente"
        Me.TextBox_Prozente.Size = New System.Drawing.Size(40, 24)
        Me.TextBox_Prozente.TabIndex = 62
        Me.TextBox_Prozente.Text = "10"
        Me.TextBox_Prozente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton_unbar
        '
        Me.RadioButton_unbar.AutoSize = True
        Me.RadioButton_unbar.Location = New System.Drawing.Point(225, -1)
        Me.RadioButton_unbar.Name = "RadioButton_unbar"
        Me.RadioButton_unbar.Size = New System.Drawing.Size(63, 23)
        Me.RadioButton_unbar.TabIndex = 71
        Me.RadioButton_unbar.TabStop = True
        Me.RadioButton_unbar.Text = "unbar"
        Me.RadioButton_unbar.UseVisualStyleBackColor = True
        '
        'CheckBox_Prozentabzug
        '
        Me.CheckBox_Prozentabzug.AutoSize = True
        Me.CheckBox_Prozentabzug.Location = New System.Drawing.Point(3, 30)
        Me.CheckBox_Prozentabzug.Name = "CheckBox_Prozentabzug"
        Me.CheckBox_Prozentabzug.Size = New System.Drawing.Size(210, 23)
        Me.CheckBox_Prozentabzug.TabIndex = 117
        Me.CheckBox_Prozentabzug.Text = "Fixer Prozentabzug (0-100%):"
        Me.CheckBox_Prozentabzug.UseVisualStyleBackColor = True
        '
        'CheckBox_aufZimmer
        '
        Me.CheckBox_aufZimmer.AutoSize = True
        Me.CheckBox_aufZimmer.Location = New System.Drawing.Point(3, 142)
        Me.CheckBox_aufZimmer.Name = "CheckBox_aufZimmer"
        Me.CheckBox_aufZimmer.Size = New System.Drawing.Size(200, 23)
        Me.CheckBox_aufZimmer.TabIndex = 140
        Me.CheckBox_aufZimmer.Text = "auf Zimmer Dialog anzeigen"
        Me.CheckBox_aufZimmer.UseVisualStyleBackColor = True
        '
        'lbl_prozente
        '
        Me.lbl_prozente.AutoSize = True
        Me.lbl_prozente.Location = New System.Drawing.Point(265, 27)
        Me.lbl_prozente.Name = "lbl_prozente"
        Me.lbl_prozente.Size = New System.Drawing.Size(21, 19)
        Me.lbl_prozente.TabIndex = 118
        Me.lbl_prozente.Text = "%"
        '
        'CheckBox_variableProzente
        '
        Me.CheckBox_variableProzente.AutoSize = True
        Me.CheckBox_variableProzente.Location = New System.Drawing.Point(3, 58)
        Me.CheckBox_variableProzente.Name = "CheckBox_variableProzente"
        Me.CheckBox_variableProzente.Size = New System.Drawing.Size(133, 23)
        Me.CheckBox_variableProzente.TabIndex = 138
        Me.CheckBox_variableProzente.Text = "variable Prozente"
        Me.CheckBox_variableProzente.UseVisualStyleBackColor = True
        '
        'CheckBox_ausserhaus
        '
        Me.CheckBox_ausserhaus.AutoSize = True
        Me.CheckBox_ausserhaus.Location = New System.Drawing.Point(3, 86)
        Me.CheckBox_ausserhaus.Name = "CheckBox_ausserhaus"
        Me.CheckBox_ausserhaus.Size = New System.Drawing.Size(300, 23)
        Me.CheckBox_ausserhaus.TabIndex = 133
        Me.CheckBox_ausserhaus.Text = "Außer Haus Preis und Steuersatz verwenden"
        Me.CheckBox_ausserhaus.UseVisualStyleBackColor = True
        '
        'CheckBox_gegebenrueckgeld
        '
        Me.CheckBox_gegebenrueckgeld.AutoSize = True
        Me.CheckBox_gegebenrueckgeld.Location = New System.Drawing.Point(3, 114)
        Me.CheckBox_gegebenrueckgeld.Name = "CheckBox_gegebenrueckgeld"
        Me.CheckBox_gegebenrueckgeld.Size = New System.Drawing.Size(250, 23)
        Me.CheckBox_gegebenrueckgeld.TabIndex = 135
        Me.CheckBox_gegebenrueckgeld.Text = "Gegeben- Rückgeld Dialog anzeigen"
        Me.CheckBox_gegebenrueckgeld.UseVisualStyleBackColor = True
        '
        'CheckBox_Infoprint
        '
        Me.CheckBox_Infoprint.AutoSize = True
        Me.CheckBox_Infoprint.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Infoprint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox_Infoprint.Location = New System.Drawing.Point(630, 321)
        Me.CheckBox_Infoprint.Name = "CheckBox_Infoprint"
        Me.CheckBox_Infoprint.Size = New System.Drawing.Size(86, 23)
        Me.CheckBox_Infoprint.TabIndex = 139
        Me.CheckBox_Infoprint.Text = "Infobeleg"
        Me.CheckBox_Infoprint.UseVisualStyleBackColor = True
        '
        'CheckBox_Kassenlade
        '
        Me.CheckBox_Kassenlade.AutoSize = True
        Me.CheckBox_Kassenlade.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Kassenlade.Location = New System.Drawing.Point(630, 376)
        Me.CheckBox_Kassenlade.Name = "CheckBox_Kassenlade"
        Me.CheckBox_Kassenlade.Size = New System.Drawing.Size(140, 23)
        Me.CheckBox_Kassenlade.TabIndex = 141
        Me.CheckBox_Kassenlade.Text = "Kassenlade öffnen"
        Me.CheckBox_Kassenlade.UseVisualStyleBackColor = True
        '
        'TextBox_Exemplare
        '
        Me.TextBox_Exemplare.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Exemplare.Location = New System.Drawing.Point(153, 448)
        Me.TextBox_Exemplare.MaxLength = 1
        Me.TextBox_Exemplare.Name = "TextBox_Exemplare"
        Me.TextBox_Exemplare.Size = New System.Drawing.Size(22, 24)
        Me.TextBox_Exemplare.TabIndex = 5
        Me.TextBox_Exemplare.Text = "1"
        Me.TextBox_Exemplare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(6, 451)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 19)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "Belegexemplare:"
        '
        'Label_Zahlungsterminal
        '
        Me.Label_Zahlungsterminal.AutoSize = True
        Me.Label_Zahlungsterminal.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Zahlungsterminal.Location = New System.Drawing.Point(7, 544)
        Me.Label_Zahlungsterminal.Name = "Label_Zahlungsterminal"
        Me.Label_Zahlungsterminal.Size = New System.Drawing.Size(118, 19)
        Me.Label_Zahlungsterminal.TabIndex = 131
        Me.Label_Zahlungsterminal.Text = "Zahlungsterminal:"
        '
        'TextBox_Prefix
        '
        Me.TextBox_Prefix.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Prefix.Location = New System.Drawing.Point(153, 478)
        Me.TextBox_Prefix.MaxLength = 255
        Me.TextBox_Prefix.Name = "TextBox_Prefix"
        Me.TextBox_Prefix.Size = New System.Drawing.Size(233, 24)
        Me.TextBox_Prefix.TabIndex = 6
        '
        'lbl_Rechnungsprefix
        '
        Me.lbl_Rechnungsprefix.AutoSize = True
        Me.lbl_Rechnungsprefix.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Rechnungsprefix.Location = New System.Drawing.Point(6, 481)
        Me.lbl_Rechnungsprefix.Name = "lbl_Rechnungsprefix"
        Me.lbl_Rechnungsprefix.Size = New System.Drawing.Size(122, 19)
        Me.lbl_Rechnungsprefix.TabIndex = 126
        Me.lbl_Rechnungsprefix.Text = "Vor Rechnungsnr.:"
        '
        'ComboBox_Zahlungsterminal
        '
        Me.ComboBox_Zahlungsterminal.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Zahlungsterminal.FormattingEnabled = True
        Me.ComboBox_Zahlungsterminal.Items.AddRange(New Object() {"keine Anbindung", "ZVT-Protokoll", "Kundenkarte", "Zahlen mit Code (QR-Code)"})
        Me.ComboBox_Zahlungsterminal.Location = New System.Drawing.Point(153, 541)
        Me.ComboBox_Zahlungsterminal.Name = "ComboBox_Zahlungsterminal"
        Me.ComboBox_Zahlungsterminal.Size = New System.Drawing.Size(233, 27)
        Me.ComboBox_Zahlungsterminal.TabIndex = 132
        '
        'TextBox_BeschriftungAmBon
        '
        Me.TextBox_BeschriftungAmBon.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_BeschriftungAmBon.Location = New System.Drawing.Point(153, 418)
        Me.TextBox_BeschriftungAmBon.Name = "TextBox_BeschriftungAmBon"
        Me.TextBox_BeschriftungAmBon.Size = New System.Drawing.Size(233, 24)
        Me.TextBox_BeschriftungAmBon.TabIndex = 4
        '
        'lbl_Zahlungsinfotext
        '
        Me.lbl_Zahlungsinfotext.AutoSize = True
        Me.lbl_Zahlungsinfotext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Zahlungsinfotext.Location = New System.Drawing.Point(7, 421)
        Me.lbl_Zahlungsinfotext.Name = "lbl_Zahlungsinfotext"
        Me.lbl_Zahlungsinfotext.Size = New System.Drawing.Size(134, 19)
        Me.lbl_Zahlungsinfotext.TabIndex = 124
        Me.lbl_Zahlungsinfotext.Text = "Text vor Endsumme:"
        '
        'ComboBox_Formular
        '
        Me.ComboBox_Formular.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Formular.FormattingEnabled = True
        Me.ComboBox_Formular.Location = New System.Drawing.Point(153, 385)
        Me.ComboBox_Formular.Name = "ComboBox_Formular"
        Me.ComboBox_Formular.Size = New System.Drawing.Size(435, 27)
        Me.ComboBox_Formular.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(7, 388)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 19)
        Me.Label6.TabIndex = 121
        Me.Label6.Text = "Formular:"
        '
        'ComboBox_bondrucker
        '
        Me.ComboBox_bondrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_bondrucker.FormattingEnabled = True
        Me.ComboBox_bondrucker.Location = New System.Drawing.Point(153, 352)
        Me.ComboBox_bondrucker.Name = "ComboBox_bondrucker"
        Me.ComboBox_bondrucker.Size = New System.Drawing.Size(233, 27)
        Me.ComboBox_bondrucker.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(7, 356)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 19)
        Me.Label10.TabIndex = 119
        Me.Label10.Text = "Drucker:"
        '
        'ComboBox_Berechtigung
        '
        Me.ComboBox_Berechtigung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Berechtigung.FormattingEnabled = True
        Me.ComboBox_Berechtigung.Items.AddRange(New Object() {"jeder Benutzer", "nur Manager", "Sonderberechtigung 1", "Sonderberechtigung 2", "Sonderberechtigung 3"})
        Me.ComboBox_Berechtigung.Location = New System.Drawing.Point(153, 508)
        Me.ComboBox_Berechtigung.Name = "ComboBox_Berechtigung"
        Me.ComboBox_Berechtigung.Size = New System.Drawing.Size(435, 27)
        Me.ComboBox_Berechtigung.TabIndex = 7
        Me.ComboBox_Berechtigung.Text = "jeder Benutzer"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(6, 511)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 19)
        Me.Label12.TabIndex = 115
        Me.Label12.Text = "Berechtigung:"
        '
        'lbl_bezeichnung
        '
        Me.lbl_bezeichnung.AutoSize = True
        Me.lbl_bezeichnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_bezeichnung.Location = New System.Drawing.Point(7, 325)
        Me.lbl_bezeichnung.Name = "lbl_bezeichnung"
        Me.lbl_bezeichnung.Size = New System.Drawing.Size(90, 19)
        Me.lbl_bezeichnung.TabIndex = 50
        Me.lbl_bezeichnung.Text = "Bezeichnung:"
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(750, 645)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(204, 35)
        Me.btn_schließen.TabIndex = 28
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'btn_standard
        '
        Me.btn_standard.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_standard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_standard.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_standard.ForeColor = System.Drawing.Color.White
        Me.btn_standard.Image = My.Resources.Resources.aktualisieren
        Me.btn_standard.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_standard.Location = New System.Drawing.Point(338, 645)
        Me.btn_standard.Name = "btn_standard"
        Me.btn_standard.Size = New System.Drawing.Size(260, 35)
        Me.btn_standard.TabIndex = 135
        Me.btn_standard.Text = " Standard wiederherstellen"
        Me.btn_standard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_standard.UseVisualStyleBackColor = False
        '
        'ListView_Zahlungsarten
        '
        Me.ListView_Zahlungsarten.ContextMenuStrip = Me.ContextMenuZahlarten
        Me.ListView_Zahlungsarten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Zahlungsarten.FullRowSelect = True
        Me.ListView_Zahlungsarten.GridLines = True
        Me.ListView_Zahlungsarten.HideSelection = False
        Me.ListView_Zahlungsarten.Location = New System.Drawing.Point(10, 13)
        Me.ListView_Zahlungsarten.Name = "ListView_Zahlungsarten"
        Me.ListView_Zahlungsarten.Size = New System.Drawing.Size(944, 253)
        Me.ListView_Zahlungsarten.TabIndex = 98
        Me.ListView_Zahlungsarten.UseCompatibleStateImageBehavior = False
        Me.ListView_Zahlungsarten.View = System.Windows.Forms.View.Details
        '
        'ContextMenuZahlarten
        '
        Me.ContextMenuZahlarten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem17})
        Me.ContextMenuZahlarten.Name = "ContextMenuStripLagerListen"
        Me.ContextMenuZahlarten.Size = New System.Drawing.Size(210, 48)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem16.Text = "Ansicht drucken"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem17.Text = "Ansicht als CSV speichern"
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.Image = My.Resources.Resources.floppyicon16
        Me.btn_speichern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_speichern.Location = New System.Drawing.Point(328, 577)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(260, 35)
        Me.btn_speichern.TabIndex = 99
        Me.btn_speichern.Text = " Zahlart speichern"
        Me.btn_speichern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'Panel_Standarddrucker
        '
        Me.Panel_Standarddrucker.Controls.Add(Me.Button1)
        Me.Panel_Standarddrucker.Controls.Add(Me.Label2)
        Me.Panel_Standarddrucker.Controls.Add(Me.btn_DruckerVerwenden)
        Me.Panel_Standarddrucker.Controls.Add(Me.lbl_Titel)
        Me.Panel_Standarddrucker.Controls.Add(Me.ComboBox_Standarddrucker)
        Me.Panel_Standarddrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Standarddrucker.Location = New System.Drawing.Point(1105, 37)
        Me.Panel_Standarddrucker.Name = "Panel_Standarddrucker"
        Me.Panel_Standarddrucker.Size = New System.Drawing.Size(627, 288)
        Me.Panel_Standarddrucker.TabIndex = 100
        Me.Panel_Standarddrucker.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.OrangeRed
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(390, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(180, 50)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Abbrechen"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(16, 197)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(570, 79)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Sollten Sie noch keine Drucker installiert haben, dann verlassen Sie diesen Dialo" &
    "g mit ""Abbrechen"". Die Rechnung wird dann auf dem Standard Drucker ausgedruckt."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_DruckerVerwenden
        '
        Me.btn_DruckerVerwenden.BackColor = System.Drawing.Color.White
        Me.btn_DruckerVerwenden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_DruckerVerwenden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_DruckerVerwenden.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_DruckerVerwenden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_DruckerVerwenden.Location = New System.Drawing.Point(31, 127)
        Me.btn_DruckerVerwenden.Name = "btn_DruckerVerwenden"
        Me.btn_DruckerVerwenden.Size = New System.Drawing.Size(314, 50)
        Me.btn_DruckerVerwenden.TabIndex = 29
        Me.btn_DruckerVerwenden.Text = " Diesen Drucker verwenden"
        Me.btn_DruckerVerwenden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_DruckerVerwenden.UseVisualStyleBackColor = False
        '
        'lbl_Titel
        '
        Me.lbl_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Titel.Location = New System.Drawing.Point(27, 21)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(543, 57)
        Me.lbl_Titel.TabIndex = 1
        Me.lbl_Titel.Text = "Sie haben noch keinen Drucker für die gewählte Zahlungsart definiert. Bitte wähle" &
    "n Sie für die Erstzuweisung einen Rechnungsdrucker."
        Me.lbl_Titel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboBox_Standarddrucker
        '
        Me.ComboBox_Standarddrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Standarddrucker.FormattingEnabled = True
        Me.ComboBox_Standarddrucker.Location = New System.Drawing.Point(31, 81)
        Me.ComboBox_Standarddrucker.Name = "ComboBox_Standarddrucker"
        Me.ComboBox_Standarddrucker.Size = New System.Drawing.Size(539, 27)
        Me.ComboBox_Standarddrucker.TabIndex = 0
        '
        'CheckBox_ZeigeTischSplitt
        '
        Me.CheckBox_ZeigeTischSplitt.AutoSize = True
        Me.CheckBox_ZeigeTischSplitt.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_ZeigeTischSplitt.Location = New System.Drawing.Point(630, 348)
        Me.CheckBox_ZeigeTischSplitt.Name = "CheckBox_ZeigeTischSplitt"
        Me.CheckBox_ZeigeTischSplitt.Size = New System.Drawing.Size(224, 23)
        Me.CheckBox_ZeigeTischSplitt.TabIndex = 139
        Me.CheckBox_ZeigeTischSplitt.Text = "zeige Zahlart beim Tisch splitten"
        Me.CheckBox_ZeigeTischSplitt.UseVisualStyleBackColor = True
        '
        'CheckBox_OffenePosten
        '
        Me.CheckBox_OffenePosten.AutoSize = True
        Me.CheckBox_OffenePosten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_OffenePosten.Location = New System.Drawing.Point(630, 403)
        Me.CheckBox_OffenePosten.Name = "CheckBox_OffenePosten"
        Me.CheckBox_OffenePosten.Size = New System.Drawing.Size(229, 23)
        Me.CheckBox_OffenePosten.TabIndex = 140
        Me.CheckBox_OffenePosten.Text = "in 'Offene Posten' berücksichtigt"
        Me.CheckBox_OffenePosten.UseVisualStyleBackColor = True
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 645)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 278)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 28)
        Me.Label4.TabIndex = 186
        Me.Label4.Text = "Beleginformationen"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(625, 278)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(198, 28)
        Me.Label3.TabIndex = 187
        Me.Label3.Text = "Zahlartparameter"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(392, 421)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 19)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "z.B.: 'zu bezahlen', 'bar erhalten'"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Silver
        Me.Label7.Location = New System.Drawing.Point(392, 479)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 19)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "z.B.: 'Rechnung'"
        '
        'CheckBox_IstLieferschein
        '
        Me.CheckBox_IstLieferschein.AutoSize = True
        Me.CheckBox_IstLieferschein.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_IstLieferschein.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox_IstLieferschein.Location = New System.Drawing.Point(750, 321)
        Me.CheckBox_IstLieferschein.Name = "CheckBox_IstLieferschein"
        Me.CheckBox_IstLieferschein.Size = New System.Drawing.Size(101, 23)
        Me.CheckBox_IstLieferschein.TabIndex = 189
        Me.CheckBox_IstLieferschein.Text = "Lieferschein"
        Me.CheckBox_IstLieferschein.UseVisualStyleBackColor = True
        Me.CheckBox_IstLieferschein.Visible = False
        '
        'frm_Zahlungsarten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(966, 695)
        Me.Controls.Add(Me.CheckBox_IstLieferschein)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_all)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.btn_zvtkonfig)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_NoInfoPrint)
        Me.Controls.Add(Me.CheckBox_Infoprint)
        Me.Controls.Add(Me.CheckBox_OffenePosten)
        Me.Controls.Add(Me.CheckBox_Kassenlade)
        Me.Controls.Add(Me.btn_standard)
        Me.Controls.Add(Me.TextBox_Exemplare)
        Me.Controls.Add(Me.CheckBox_ZeigeTischSplitt)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label_Zahlungsterminal)
        Me.Controls.Add(Me.Panel_Standarddrucker)
        Me.Controls.Add(Me.TextBox_Prefix)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.lbl_Rechnungsprefix)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.ComboBox_Zahlungsterminal)
        Me.Controls.Add(Me.TextBox_BeschriftungAmBon)
        Me.Controls.Add(Me.ListView_Zahlungsarten)
        Me.Controls.Add(Me.lbl_Zahlungsinfotext)
        Me.Controls.Add(Me.lbl_bezeichnung)
        Me.Controls.Add(Me.ComboBox_Formular)
        Me.Controls.Add(Me.TextBox_Bezeichnung)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ComboBox_bondrucker)
        Me.Controls.Add(Me.ComboBox_Berechtigung)
        Me.Controls.Add(Me.Label10)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Zahlungsarten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Zahlungsarten"
        Me.Panel_NoInfoPrint.ResumeLayout(False)
        Me.Panel_NoInfoPrint.PerformLayout()
        Me.ContextMenuZahlarten.ResumeLayout(False)
        Me.Panel_Standarddrucker.ResumeLayout(False)
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As ToolTip

    Friend WithEvents btn_loeschen As Button
    Friend WithEvents TextBox_Bezeichnung As TextBox
    Friend WithEvents lbl_bezeichnung As Label
    Friend WithEvents btn_schließen As Button
    Friend WithEvents ListView_Zahlungsarten As ListView
    Friend WithEvents RadioButton_unbar As RadioButton
    Friend WithEvents RadioButton_bar As RadioButton
    Friend WithEvents TextBox_Prozente As TextBox
    Friend WithEvents ComboBox_Berechtigung As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents lbl_prozente As Label
    Friend WithEvents CheckBox_Prozentabzug As CheckBox
    Friend WithEvents ComboBox_Formular As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox_bondrucker As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBox_Prefix As TextBox
    Friend WithEvents lbl_Rechnungsprefix As Label
    Friend WithEvents TextBox_BeschriftungAmBon As TextBox
    Friend WithEvents lbl_Zahlungsinfotext As Label
    Friend WithEvents CheckBox_ausserhaus As CheckBox
    Friend WithEvents ComboBox_Zahlungsterminal As ComboBox
    Friend WithEvents Label_Zahlungsterminal As Label
    Friend WithEvents btn_speichern As Button
    Friend WithEvents CheckBox_gegebenrueckgeld As CheckBox
    Friend WithEvents TextBox_Exemplare As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents CheckBox_variableProzente As CheckBox
    Friend WithEvents CheckBox_Infoprint As CheckBox
    Friend WithEvents CheckBox_aufZimmer As CheckBox
    Friend WithEvents CheckBox_Kassenlade As CheckBox
    Friend WithEvents btn_standard As Button
    Friend WithEvents Panel_NoInfoPrint As Panel
    Friend WithEvents Panel_Standarddrucker As Panel
    Friend WithEvents btn_DruckerVerwenden As Button
    Friend WithEvents lbl_Titel As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents btn_zvtkonfig As Button
    Friend WithEvents btn_all As Button
    Friend WithEvents ComboBox_Standarddrucker As ComboBox
    Friend WithEvents ContextMenuZahlarten As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem16 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As ToolStripMenuItem
    Friend WithEvents CheckBox_ZeigeTischSplitt As CheckBox
    Friend WithEvents CheckBox_OffenePosten As CheckBox
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents CheckBox_IstLieferschein As CheckBox
End Class
