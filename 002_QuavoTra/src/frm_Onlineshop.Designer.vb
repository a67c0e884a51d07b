<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Onlineshop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Onlineshop))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_hostordner = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_Kennwort = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_Benutzer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_FTPHost = New System.Windows.Forms.TextBox()
        Me.btn_hochladen = New System.Windows.Forms.Button()
        Me.btn_BilderHochladen = New System.Windows.Forms.Button()
        Me.CheckBox_nurBilderVonHeute = New System.Windows.Forms.CheckBox()
        Me.CheckBox_nurCSV = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label223 = New System.Windows.Forms.Label()
        Me.CheckBox_WIX_ExakteStueckzahlen = New System.Windows.Forms.CheckBox()
        Me.Label224 = New System.Windows.Forms.Label()
        Me.CheckBox_WIX_OutOfStock = New System.Windows.Forms.CheckBox()
        Me.CheckBox_WIX_Verfuegbarkeiten = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label_WIXexportFortschritt = New System.Windows.Forms.Label()
        Me.Button_WIX_CSV_Export = New System.Windows.Forms.Button()
        Me.Label_FortschrittFTPUpload = New System.Windows.Forms.Label()
        Me.LinkLabel_wix = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_WIX_URL = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel_Progressbar = New System.Windows.Forms.Panel()
        Me.Label_GesamtURLDatabase = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_GesamtURLFotos = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Button_LokalerShopExport = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(722, 553)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(256, 35)
        Me.btn_schließen.TabIndex = 8
        Me.btn_schließen.Text = "speichern && verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(14, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 19)
        Me.Label4.TabIndex = 149
        Me.Label4.Text = "Host-Ordner:"
        '
        'TextBox_hostordner
        '
        Me.TextBox_hostordner.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_hostordner.Location = New System.Drawing.Point(146, 207)
        Me.TextBox_hostordner.Name = "TextBox_hostordner"
        Me.TextBox_hostordner.Size = New System.Drawing.Size(175, 24)
        Me.TextBox_hostordner.TabIndex = 148
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Silver
        Me.Label10.Location = New System.Drawing.Point(300, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(177, 19)
        Me.Label10.TabIndex = 147
        Me.Label10.Text = "z.B.: ftp://www.meinshop.at"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(14, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 19)
        Me.Label6.TabIndex = 144
        Me.Label6.Text = "Kennwort:"
        '
        'TextBox_Kennwort
        '
        Me.TextBox_Kennwort.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Kennwort.Location = New System.Drawing.Point(146, 177)
        Me.TextBox_Kennwort.Name = "TextBox_Kennwort"
        Me.TextBox_Kennwort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Kennwort.Size = New System.Drawing.Size(175, 24)
        Me.TextBox_Kennwort.TabIndex = 143
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(14, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 19)
        Me.Label5.TabIndex = 142
        Me.Label5.Text = "Benutzername:"
        '
        'TextBox_Benutzer
        '
        Me.TextBox_Benutzer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Benutzer.Location = New System.Drawing.Point(146, 148)
        Me.TextBox_Benutzer.Name = "TextBox_Benutzer"
        Me.TextBox_Benutzer.Size = New System.Drawing.Size(175, 24)
        Me.TextBox_Benutzer.TabIndex = 141
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(14, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 19)
        Me.Label3.TabIndex = 138
        Me.Label3.Text = "FTP-Host:"
        '
        'TextBox_FTPHost
        '
        Me.TextBox_FTPHost.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_FTPHost.Location = New System.Drawing.Point(146, 118)
        Me.TextBox_FTPHost.Name = "TextBox_FTPHost"
        Me.TextBox_FTPHost.Size = New System.Drawing.Size(331, 24)
        Me.TextBox_FTPHost.TabIndex = 137
        '
        'btn_hochladen
        '
        Me.btn_hochladen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_hochladen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_hochladen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_hochladen.Location = New System.Drawing.Point(518, 207)
        Me.btn_hochladen.Name = "btn_hochladen"
        Me.btn_hochladen.Size = New System.Drawing.Size(275, 35)
        Me.btn_hochladen.TabIndex = 130
        Me.btn_hochladen.Text = "Onlineshop Datenbank hochladen"
        Me.btn_hochladen.UseVisualStyleBackColor = False
        '
        'btn_BilderHochladen
        '
        Me.btn_BilderHochladen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BilderHochladen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_BilderHochladen.Location = New System.Drawing.Point(799, 207)
        Me.btn_BilderHochladen.Name = "btn_BilderHochladen"
        Me.btn_BilderHochladen.Size = New System.Drawing.Size(179, 35)
        Me.btn_BilderHochladen.TabIndex = 131
        Me.btn_BilderHochladen.Text = "Bilder hochladen"
        Me.btn_BilderHochladen.UseVisualStyleBackColor = True
        '
        'CheckBox_nurBilderVonHeute
        '
        Me.CheckBox_nurBilderVonHeute.AutoSize = True
        Me.CheckBox_nurBilderVonHeute.Checked = True
        Me.CheckBox_nurBilderVonHeute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_nurBilderVonHeute.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_nurBilderVonHeute.Location = New System.Drawing.Point(518, 146)
        Me.CheckBox_nurBilderVonHeute.Name = "CheckBox_nurBilderVonHeute"
        Me.CheckBox_nurBilderVonHeute.Size = New System.Drawing.Size(369, 23)
        Me.CheckBox_nurBilderVonHeute.TabIndex = 132
        Me.CheckBox_nurBilderVonHeute.Text = "Nur Bilder mit Änderungsdatum von heute bereitstellen"
        Me.CheckBox_nurBilderVonHeute.UseVisualStyleBackColor = True
        '
        'CheckBox_nurCSV
        '
        Me.CheckBox_nurCSV.AutoSize = True
        Me.CheckBox_nurCSV.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_nurCSV.Location = New System.Drawing.Point(518, 117)
        Me.CheckBox_nurCSV.Name = "CheckBox_nurCSV"
        Me.CheckBox_nurCSV.Size = New System.Drawing.Size(410, 23)
        Me.CheckBox_nurCSV.TabIndex = 137
        Me.CheckBox_nurCSV.Text = "Artikeldaten zusätzlich als .CSV und .XML Dateien bereitstellen"
        Me.CheckBox_nurCSV.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(410, 28)
        Me.Label8.TabIndex = 186
        Me.Label8.Text = "Universeller Onlineshop Artikelexport"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(44, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(736, 28)
        Me.Label9.TabIndex = 202
        Me.Label9.Text = "FTP Parameter für universellen Shopexport oder  WIX  Produktfotos"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(545, 357)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(409, 28)
        Me.Label12.TabIndex = 204
        Me.Label12.Text = "Artikel und Produktfotos exportieren"
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label223.ForeColor = System.Drawing.Color.Gray
        Me.Label223.Location = New System.Drawing.Point(16, 428)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(22, 19)
        Me.Label223.TabIndex = 214
        Me.Label223.Text = "∟"
        '
        'CheckBox_WIX_ExakteStueckzahlen
        '
        Me.CheckBox_WIX_ExakteStueckzahlen.AutoSize = True
        Me.CheckBox_WIX_ExakteStueckzahlen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_WIX_ExakteStueckzahlen.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_WIX_ExakteStueckzahlen.Location = New System.Drawing.Point(38, 456)
        Me.CheckBox_WIX_ExakteStueckzahlen.Name = "CheckBox_WIX_ExakteStueckzahlen"
        Me.CheckBox_WIX_ExakteStueckzahlen.Size = New System.Drawing.Size(220, 23)
        Me.CheckBox_WIX_ExakteStueckzahlen.TabIndex = 213
        Me.CheckBox_WIX_ExakteStueckzahlen.Text = "Exakte Stückzahlen exportieren"
        Me.CheckBox_WIX_ExakteStueckzahlen.UseVisualStyleBackColor = True
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label224.ForeColor = System.Drawing.Color.Gray
        Me.Label224.Location = New System.Drawing.Point(16, 455)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(22, 19)
        Me.Label224.TabIndex = 212
        Me.Label224.Text = "∟"
        '
        'CheckBox_WIX_OutOfStock
        '
        Me.CheckBox_WIX_OutOfStock.AutoSize = True
        Me.CheckBox_WIX_OutOfStock.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_WIX_OutOfStock.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_WIX_OutOfStock.Location = New System.Drawing.Point(38, 430)
        Me.CheckBox_WIX_OutOfStock.Name = "CheckBox_WIX_OutOfStock"
        Me.CheckBox_WIX_OutOfStock.Size = New System.Drawing.Size(357, 23)
        Me.CheckBox_WIX_OutOfStock.TabIndex = 211
        Me.CheckBox_WIX_OutOfStock.Text = "OutOfStock senden wenn Lagerstände niedriger als 1"
        Me.CheckBox_WIX_OutOfStock.UseVisualStyleBackColor = True
        '
        'CheckBox_WIX_Verfuegbarkeiten
        '
        Me.CheckBox_WIX_Verfuegbarkeiten.AutoSize = True
        Me.CheckBox_WIX_Verfuegbarkeiten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_WIX_Verfuegbarkeiten.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_WIX_Verfuegbarkeiten.Location = New System.Drawing.Point(18, 403)
        Me.CheckBox_WIX_Verfuegbarkeiten.Name = "CheckBox_WIX_Verfuegbarkeiten"
        Me.CheckBox_WIX_Verfuegbarkeiten.Size = New System.Drawing.Size(410, 23)
        Me.CheckBox_WIX_Verfuegbarkeiten.TabIndex = 210
        Me.CheckBox_WIX_Verfuegbarkeiten.Text = "Verfügbarkeiten exportieren (andernfalls alle Artikel ""InStock"")"
        Me.CheckBox_WIX_Verfuegbarkeiten.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(102, 356)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 28)
        Me.Label13.TabIndex = 215
        Me.Label13.Text = "Export"
        '
        'Label_WIXexportFortschritt
        '
        Me.Label_WIXexportFortschritt.AutoSize = True
        Me.Label_WIXexportFortschritt.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_WIXexportFortschritt.ForeColor = System.Drawing.Color.Gray
        Me.Label_WIXexportFortschritt.Location = New System.Drawing.Point(16, 523)
        Me.Label_WIXexportFortschritt.Name = "Label_WIXexportFortschritt"
        Me.Label_WIXexportFortschritt.Size = New System.Drawing.Size(182, 19)
        Me.Label_WIXexportFortschritt.TabIndex = 354
        Me.Label_WIXexportFortschritt.Text = "Export Fortschrittsanzeige ..."
        '
        'Button_WIX_CSV_Export
        '
        Me.Button_WIX_CSV_Export.AllowDrop = True
        Me.Button_WIX_CSV_Export.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_WIX_CSV_Export.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_WIX_CSV_Export.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.Button_WIX_CSV_Export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_WIX_CSV_Export.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_WIX_CSV_Export.ForeColor = System.Drawing.Color.Black
        Me.Button_WIX_CSV_Export.Location = New System.Drawing.Point(18, 553)
        Me.Button_WIX_CSV_Export.Name = "Button_WIX_CSV_Export"
        Me.Button_WIX_CSV_Export.Size = New System.Drawing.Size(451, 35)
        Me.Button_WIX_CSV_Export.TabIndex = 348
        Me.Button_WIX_CSV_Export.Text = "CSV-Datei für den WIX Produktimport erstellen"
        Me.Button_WIX_CSV_Export.UseVisualStyleBackColor = False
        '
        'Label_FortschrittFTPUpload
        '
        Me.Label_FortschrittFTPUpload.AutoSize = True
        Me.Label_FortschrittFTPUpload.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_FortschrittFTPUpload.ForeColor = System.Drawing.Color.Gray
        Me.Label_FortschrittFTPUpload.Location = New System.Drawing.Point(519, 177)
        Me.Label_FortschrittFTPUpload.Name = "Label_FortschrittFTPUpload"
        Me.Label_FortschrittFTPUpload.Size = New System.Drawing.Size(186, 19)
        Me.Label_FortschrittFTPUpload.TabIndex = 355
        Me.Label_FortschrittFTPUpload.Text = "Upload Fortschrittsanzeige ..."
        '
        'LinkLabel_wix
        '
        Me.LinkLabel_wix.AutoSize = True
        Me.LinkLabel_wix.Location = New System.Drawing.Point(189, 366)
        Me.LinkLabel_wix.Name = "LinkLabel_wix"
        Me.LinkLabel_wix.Size = New System.Drawing.Size(72, 13)
        Me.LinkLabel_wix.TabIndex = 357
        Me.LinkLabel_wix.TabStop = True
        Me.LinkLabel_wix.Text = "www.wix.com"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label14.Location = New System.Drawing.Point(16, 495)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 19)
        Me.Label14.TabIndex = 362
        Me.Label14.Text = "WIX Bilder URL:"
        '
        'TextBox_WIX_URL
        '
        Me.TextBox_WIX_URL.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_WIX_URL.Location = New System.Drawing.Point(148, 492)
        Me.TextBox_WIX_URL.Name = "TextBox_WIX_URL"
        Me.TextBox_WIX_URL.Size = New System.Drawing.Size(217, 24)
        Me.TextBox_WIX_URL.TabIndex = 361
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label15.Location = New System.Drawing.Point(368, 494)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(102, 19)
        Me.Label15.TabIndex = 363
        Me.Label15.Text = "/produktfotos/"
        '
        'Panel_Progressbar
        '
        Me.Panel_Progressbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Progressbar.Location = New System.Drawing.Point(524, 513)
        Me.Panel_Progressbar.Name = "Panel_Progressbar"
        Me.Panel_Progressbar.Size = New System.Drawing.Size(75, 75)
        Me.Panel_Progressbar.TabIndex = 364
        Me.Panel_Progressbar.Visible = False
        '
        'Label_GesamtURLDatabase
        '
        Me.Label_GesamtURLDatabase.AutoSize = True
        Me.Label_GesamtURLDatabase.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_GesamtURLDatabase.ForeColor = System.Drawing.Color.Gray
        Me.Label_GesamtURLDatabase.Location = New System.Drawing.Point(135, 7)
        Me.Label_GesamtURLDatabase.Name = "Label_GesamtURLDatabase"
        Me.Label_GesamtURLDatabase.Size = New System.Drawing.Size(74, 19)
        Me.Label_GesamtURLDatabase.TabIndex = 365
        Me.Label_GesamtURLDatabase.Text = "URL hier ..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(7, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 19)
        Me.Label1.TabIndex = 366
        Me.Label1.Text = "Datenbanken:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(7, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 19)
        Me.Label2.TabIndex = 367
        Me.Label2.Text = "Produktfotos:"
        '
        'Label_GesamtURLFotos
        '
        Me.Label_GesamtURLFotos.AutoSize = True
        Me.Label_GesamtURLFotos.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_GesamtURLFotos.ForeColor = System.Drawing.Color.Gray
        Me.Label_GesamtURLFotos.Location = New System.Drawing.Point(135, 34)
        Me.Label_GesamtURLFotos.Name = "Label_GesamtURLFotos"
        Me.Label_GesamtURLFotos.Size = New System.Drawing.Size(74, 19)
        Me.Label_GesamtURLFotos.TabIndex = 368
        Me.Label_GesamtURLFotos.Text = "URL hier ..."
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label_GesamtURLFotos)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label_GesamtURLDatabase)
        Me.Panel1.Location = New System.Drawing.Point(18, 263)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(961, 63)
        Me.Panel1.TabIndex = 369
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.wixlogo
        Me.PictureBox5.Location = New System.Drawing.Point(42, 356)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(63, 28)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 356
        Me.PictureBox5.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.aktualisieren
        Me.PictureBox3.Location = New System.Drawing.Point(18, 361)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 216
        Me.PictureBox3.TabStop = False
        '
        'Button_LokalerShopExport
        '
        Me.Button_LokalerShopExport.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_LokalerShopExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LokalerShopExport.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_LokalerShopExport.Image = My.Resources.Resources.floppyicon16
        Me.Button_LokalerShopExport.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_LokalerShopExport.Location = New System.Drawing.Point(519, 398)
        Me.Button_LokalerShopExport.Name = "Button_LokalerShopExport"
        Me.Button_LokalerShopExport.Size = New System.Drawing.Size(459, 35)
        Me.Button_LokalerShopExport.TabIndex = 206
        Me.Button_LokalerShopExport.Text = " Produktfotos und Artikeldaten in lokalen Ordner exportieren"
        Me.Button_LokalerShopExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_LokalerShopExport.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.floppyicon16
        Me.PictureBox2.Location = New System.Drawing.Point(518, 362)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 205
        Me.PictureBox2.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.aktualisieren
        Me.PictureBox6.Location = New System.Drawing.Point(17, 74)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 203
        Me.PictureBox6.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.os
        Me.PictureBox1.Location = New System.Drawing.Point(325, 148)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(170, 108)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 146
        Me.PictureBox1.TabStop = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(758, 5)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 185
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.wixlogo
        Me.PictureBox4.Location = New System.Drawing.Point(565, 69)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(63, 28)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 370
        Me.PictureBox4.TabStop = False
        '
        'frm_Onlineshop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(999, 610)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_Progressbar)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBox_WIX_URL)
        Me.Controls.Add(Me.LinkLabel_wix)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label_WIXexportFortschritt)
        Me.Controls.Add(Me.Label_FortschrittFTPUpload)
        Me.Controls.Add(Me.Button_WIX_CSV_Export)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label223)
        Me.Controls.Add(Me.CheckBox_WIX_ExakteStueckzahlen)
        Me.Controls.Add(Me.Label224)
        Me.Controls.Add(Me.CheckBox_WIX_OutOfStock)
        Me.Controls.Add(Me.CheckBox_WIX_Verfuegbarkeiten)
        Me.Controls.Add(Me.Button_LokalerShopExport)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox_hostordner)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.TextBox_Kennwort)
        Me.Controls.Add(Me.CheckBox_nurCSV)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_Benutzer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_FTPHost)
        Me.Controls.Add(Me.CheckBox_nurBilderVonHeute)
        Me.Controls.Add(Me.btn_BilderHochladen)
        Me.Controls.Add(Me.btn_hochladen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Onlineshop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Universeller Onlineshop Artikelexport"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_schließen As System.Windows.Forms.Button
    Friend WithEvents btn_hochladen As Button
    Friend WithEvents btn_BilderHochladen As Button
    Friend WithEvents CheckBox_nurBilderVonHeute As CheckBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox_Kennwort As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_Benutzer As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox_FTPHost As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox_hostordner As TextBox
    Friend WithEvents CheckBox_nurCSV As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents Label9 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Button_LokalerShopExport As Button
    Friend WithEvents Label223 As Label
    Friend WithEvents CheckBox_WIX_ExakteStueckzahlen As CheckBox
    Friend WithEvents Label224 As Label
    Friend WithEvents CheckBox_WIX_OutOfStock As CheckBox
    Friend WithEvents CheckBox_WIX_Verfuegbarkeiten As CheckBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label_WIXexportFortschritt As Label
    Friend WithEvents Button_WIX_CSV_Export As Button
    Friend WithEvents Label_FortschrittFTPUpload As Label
    Friend WithEvents LinkLabel_wix As LinkLabel
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TextBox_WIX_URL As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Panel_Progressbar As Panel
    Friend WithEvents Label_GesamtURLDatabase As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label_GesamtURLFotos As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox4 As PictureBox
End Class
