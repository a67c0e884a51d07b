<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_HandelHauptschirm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_HandelHauptschirm))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.Panel_Fuss = New System.Windows.Forms.Panel()
        Me.btn_abmelden = New System.Windows.Forms.Button()
        Me.PictureBox_Maxerl = New System.Windows.Forms.PictureBox()
        Me.lbl_berechtigung = New System.Windows.Forms.Label()
        Me.TextBox_Code = New System.Windows.Forms.TextBox()
        Me.btn_Bildschirmtastatur = New System.Windows.Forms.Button()
        Me.btn_anmelden = New System.Windows.Forms.Button()
        Me.PictureBox_Fiskalmodul = New System.Windows.Forms.PictureBox()
        Me.Picture_Fingerprint = New System.Windows.Forms.PictureBox()
        Me.btn_KasseSperren = New System.Windows.Forms.Button()
        Me.btn_Bedienerbericht = New System.Windows.Forms.Button()
        Me.btn_Kunde1 = New System.Windows.Forms.Button()
        Me.btn_Artikelinfo = New System.Windows.Forms.Button()
        Me.btn_Kunde2 = New System.Windows.Forms.Button()
        Me.btn_Backoffice = New System.Windows.Forms.Button()
        Me.btn_Tagesende = New System.Windows.Forms.Button()
        Me.btn_Kunde4 = New System.Windows.Forms.Button()
        Me.btn_Kunde6 = New System.Windows.Forms.Button()
        Me.btn_Kunde5 = New System.Windows.Forms.Button()
        Me.btn_Kunde3 = New System.Windows.Forms.Button()
        Me.Panel_Artikelinfo = New System.Windows.Forms.Panel()
        Me.btn_Infodisplay = New System.Windows.Forms.Button()
        Me.btn_Artikelsuche = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btn_Etikettendrucken = New System.Windows.Forms.Button()
        Me.RichTextBox_Artikelinfos = New System.Windows.Forms.RichTextBox()
        Me.btn_ArtikelansichtSchliessen = New System.Windows.Forms.Button()
        Me.textbox_Artikelsuche = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Titel = New System.Windows.Forms.Panel()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.lbl_Uhrzeit = New System.Windows.Forms.Label()
        Me.Panel_Mitte = New System.Windows.Forms.Panel()
        Me.btn_Kunde10 = New System.Windows.Forms.Button()
        Me.ComboBox_weiterekunden = New System.Windows.Forms.ComboBox()
        Me.btn_Rechnungsnachdruck = New System.Windows.Forms.Button()
        Me.btn_Terminplaner = New System.Windows.Forms.Button()
        Me.btn_Kundebebuchen = New System.Windows.Forms.Button()
        Me.btn_Kunde7 = New System.Windows.Forms.Button()
        Me.btn_Kunde9 = New System.Windows.Forms.Button()
        Me.btn_Kunde8 = New System.Windows.Forms.Button()
        Me.Timer_Uhrzeit = New System.Windows.Forms.Timer(Me.components)
        Me.Button_Focus = New System.Windows.Forms.Button()
        Me.Label_copyright = New System.Windows.Forms.Label()
        Me.Panel_Fuss.SuspendLayout()
        CType(Me.PictureBox_Maxerl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Fiskalmodul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture_Fingerprint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Artikelinfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Titel.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Mitte.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.ForeColor = System.Drawing.Color.White
        Me.btn_schließen.Image = My.Resources.Resources.undo_roterhintergrund
        Me.btn_schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_schließen.Location = New System.Drawing.Point(727, 5)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(261, 73)
        Me.btn_schließen.TabIndex = 28
        Me.btn_schließen.Text = " Programm beenden"
        Me.btn_schließen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'Panel_Fuss
        '
        Me.Panel_Fuss.BackColor = System.Drawing.Color.White
        Me.Panel_Fuss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Fuss.Controls.Add(Me.Label_copyright)
        Me.Panel_Fuss.Controls.Add(Me.btn_abmelden)
        Me.Panel_Fuss.Controls.Add(Me.PictureBox_Maxerl)
        Me.Panel_Fuss.Controls.Add(Me.lbl_berechtigung)
        Me.Panel_Fuss.Controls.Add(Me.TextBox_Code)
        Me.Panel_Fuss.Controls.Add(Me.btn_Bildschirmtastatur)
        Me.Panel_Fuss.Controls.Add(Me.btn_anmelden)
        Me.Panel_Fuss.Controls.Add(Me.btn_schließen)
        Me.Panel_Fuss.Location = New System.Drawing.Point(-1, 570)
        Me.Panel_Fuss.Name = "Panel_Fuss"
        Me.Panel_Fuss.Size = New System.Drawing.Size(1035, 93)
        Me.Panel_Fuss.TabIndex = 34
        '
        'btn_abmelden
        '
        Me.btn_abmelden.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_abmelden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abmelden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abmelden.ForeColor = System.Drawing.Color.White
        Me.btn_abmelden.Image = My.Resources.Resources.undo_roterhintergrund
        Me.btn_abmelden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_abmelden.Location = New System.Drawing.Point(994, 5)
        Me.btn_abmelden.Name = "btn_abmelden"
        Me.btn_abmelden.Size = New System.Drawing.Size(261, 73)
        Me.btn_abmelden.TabIndex = 38
        Me.btn_abmelden.Text = " abmelden"
        Me.btn_abmelden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_abmelden.UseVisualStyleBackColor = False
        Me.btn_abmelden.Visible = False
        '
        'PictureBox_Maxerl
        '
        Me.PictureBox_Maxerl.Image = My.Resources.Resources.Stammgast16
        Me.PictureBox_Maxerl.Location = New System.Drawing.Point(37, 44)
        Me.PictureBox_Maxerl.Name = "PictureBox_Maxerl"
        Me.PictureBox_Maxerl.Size = New System.Drawing.Size(17, 16)
        Me.PictureBox_Maxerl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Maxerl.TabIndex = 40
        Me.PictureBox_Maxerl.TabStop = False
        '
        'lbl_berechtigung
        '
        Me.lbl_berechtigung.AutoSize = True
        Me.lbl_berechtigung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_berechtigung.Location = New System.Drawing.Point(57, 18)
        Me.lbl_berechtigung.Name = "lbl_berechtigung"
        Me.lbl_berechtigung.Size = New System.Drawing.Size(208, 19)
        Me.lbl_berechtigung.TabIndex = 9
        Me.lbl_berechtigung.Text = "Benutzerberechtigung eingeben:"
        '
        'TextBox_Code
        '
        Me.TextBox_Code.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Code.Location = New System.Drawing.Point(61, 41)
        Me.TextBox_Code.Name = "TextBox_Code"
        Me.TextBox_Code.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Code.Size = New System.Drawing.Size(204, 24)
        Me.TextBox_Code.TabIndex = 10
        '
        'btn_Bildschirmtastatur
        '
        Me.btn_Bildschirmtastatur.BackColor = System.Drawing.Color.White
        Me.btn_Bildschirmtastatur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bildschirmtastatur.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Bildschirmtastatur.Image = My.Resources.Resources.Tastatur_schwarz
        Me.btn_Bildschirmtastatur.Location = New System.Drawing.Point(623, 5)
        Me.btn_Bildschirmtastatur.Name = "btn_Bildschirmtastatur"
        Me.btn_Bildschirmtastatur.Size = New System.Drawing.Size(97, 80)
        Me.btn_Bildschirmtastatur.TabIndex = 38
        Me.btn_Bildschirmtastatur.TabStop = False
        Me.btn_Bildschirmtastatur.UseVisualStyleBackColor = False
        '
        'btn_anmelden
        '
        Me.btn_anmelden.BackColor = System.Drawing.Color.White
        Me.btn_anmelden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_anmelden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_anmelden.Image = My.Resources.Resources.Stammgast16
        Me.btn_anmelden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_anmelden.Location = New System.Drawing.Point(382, 5)
        Me.btn_anmelden.Name = "btn_anmelden"
        Me.btn_anmelden.Size = New System.Drawing.Size(231, 80)
        Me.btn_anmelden.TabIndex = 12
        Me.btn_anmelden.Text = " Benutzer anmelden"
        Me.btn_anmelden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_anmelden.UseVisualStyleBackColor = False
        '
        'PictureBox_Fiskalmodul
        '
        Me.PictureBox_Fiskalmodul.Image = My.Resources.Resources.SmartCard25
        Me.PictureBox_Fiskalmodul.Location = New System.Drawing.Point(963, 15)
        Me.PictureBox_Fiskalmodul.Name = "PictureBox_Fiskalmodul"
        Me.PictureBox_Fiskalmodul.Size = New System.Drawing.Size(25, 23)
        Me.PictureBox_Fiskalmodul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Fiskalmodul.TabIndex = 30
        Me.PictureBox_Fiskalmodul.TabStop = False
        '
        'Picture_Fingerprint
        '
        Me.Picture_Fingerprint.Image = My.Resources.Resources.fpoff
        Me.Picture_Fingerprint.Location = New System.Drawing.Point(409, 12)
        Me.Picture_Fingerprint.Name = "Picture_Fingerprint"
        Me.Picture_Fingerprint.Size = New System.Drawing.Size(31, 36)
        Me.Picture_Fingerprint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture_Fingerprint.TabIndex = 39
        Me.Picture_Fingerprint.TabStop = False
        Me.Picture_Fingerprint.Visible = False
        '
        'btn_KasseSperren
        '
        Me.btn_KasseSperren.BackColor = System.Drawing.Color.White
        Me.btn_KasseSperren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_KasseSperren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_KasseSperren.Image = My.Resources.Resources.schloss16hoch
        Me.btn_KasseSperren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_KasseSperren.Location = New System.Drawing.Point(826, 385)
        Me.btn_KasseSperren.Name = "btn_KasseSperren"
        Me.btn_KasseSperren.Size = New System.Drawing.Size(150, 60)
        Me.btn_KasseSperren.TabIndex = 29
        Me.btn_KasseSperren.Text = " Kasse sperren"
        Me.btn_KasseSperren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_KasseSperren.UseVisualStyleBackColor = False
        '
        'btn_Bedienerbericht
        '
        Me.btn_Bedienerbericht.BackColor = System.Drawing.Color.White
        Me.btn_Bedienerbericht.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bedienerbericht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Bedienerbericht.Location = New System.Drawing.Point(826, 321)
        Me.btn_Bedienerbericht.Name = "btn_Bedienerbericht"
        Me.btn_Bedienerbericht.Size = New System.Drawing.Size(150, 60)
        Me.btn_Bedienerbericht.TabIndex = 9
        Me.btn_Bedienerbericht.Text = "Mitarbeiterbericht"
        Me.btn_Bedienerbericht.UseVisualStyleBackColor = False
        '
        'btn_Kunde1
        '
        Me.btn_Kunde1.BackColor = System.Drawing.Color.White
        Me.btn_Kunde1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde1.Location = New System.Drawing.Point(9, 3)
        Me.btn_Kunde1.Name = "btn_Kunde1"
        Me.btn_Kunde1.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde1.TabIndex = 1
        Me.btn_Kunde1.Text = "Kunde 1"
        Me.btn_Kunde1.UseVisualStyleBackColor = False
        '
        'btn_Artikelinfo
        '
        Me.btn_Artikelinfo.BackColor = System.Drawing.Color.White
        Me.btn_Artikelinfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Artikelinfo.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Artikelinfo.Image = My.Resources.Resources.Button_neuefunktionen
        Me.btn_Artikelinfo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Artikelinfo.Location = New System.Drawing.Point(826, 66)
        Me.btn_Artikelinfo.Name = "btn_Artikelinfo"
        Me.btn_Artikelinfo.Size = New System.Drawing.Size(150, 60)
        Me.btn_Artikelinfo.TabIndex = 0
        Me.btn_Artikelinfo.Text = " Artikelinfo"
        Me.btn_Artikelinfo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Artikelinfo.UseVisualStyleBackColor = False
        '
        'btn_Kunde2
        '
        Me.btn_Kunde2.BackColor = System.Drawing.Color.White
        Me.btn_Kunde2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde2.Location = New System.Drawing.Point(284, 3)
        Me.btn_Kunde2.Name = "btn_Kunde2"
        Me.btn_Kunde2.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde2.TabIndex = 2
        Me.btn_Kunde2.Text = "Kunde 2"
        Me.btn_Kunde2.UseVisualStyleBackColor = False
        '
        'btn_Backoffice
        '
        Me.btn_Backoffice.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Backoffice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Backoffice.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Backoffice.ForeColor = System.Drawing.Color.White
        Me.btn_Backoffice.Image = My.Resources.Resources.zahnrad_invertiert
        Me.btn_Backoffice.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Backoffice.Location = New System.Drawing.Point(826, 194)
        Me.btn_Backoffice.Name = "btn_Backoffice"
        Me.btn_Backoffice.Size = New System.Drawing.Size(150, 60)
        Me.btn_Backoffice.TabIndex = 3
        Me.btn_Backoffice.Text = " Backoffice"
        Me.btn_Backoffice.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Backoffice.UseVisualStyleBackColor = False
        '
        'btn_Tagesende
        '
        Me.btn_Tagesende.BackColor = System.Drawing.Color.White
        Me.btn_Tagesende.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Tagesende.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Tagesende.Image = CType(resources.GetObject("btn_Tagesende.Image"), System.Drawing.Image)
        Me.btn_Tagesende.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Tagesende.Location = New System.Drawing.Point(826, 257)
        Me.btn_Tagesende.Name = "btn_Tagesende"
        Me.btn_Tagesende.Size = New System.Drawing.Size(150, 60)
        Me.btn_Tagesende.TabIndex = 4
        Me.btn_Tagesende.Text = " Tagesende"
        Me.btn_Tagesende.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Tagesende.UseVisualStyleBackColor = False
        '
        'btn_Kunde4
        '
        Me.btn_Kunde4.BackColor = System.Drawing.Color.White
        Me.btn_Kunde4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde4.Location = New System.Drawing.Point(9, 140)
        Me.btn_Kunde4.Name = "btn_Kunde4"
        Me.btn_Kunde4.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde4.TabIndex = 5
        Me.btn_Kunde4.Text = "Kunde 4"
        Me.btn_Kunde4.UseVisualStyleBackColor = False
        '
        'btn_Kunde6
        '
        Me.btn_Kunde6.BackColor = System.Drawing.Color.White
        Me.btn_Kunde6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde6.Location = New System.Drawing.Point(557, 140)
        Me.btn_Kunde6.Name = "btn_Kunde6"
        Me.btn_Kunde6.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde6.TabIndex = 8
        Me.btn_Kunde6.Text = "Kunde 6"
        Me.btn_Kunde6.UseVisualStyleBackColor = False
        '
        'btn_Kunde5
        '
        Me.btn_Kunde5.BackColor = System.Drawing.Color.White
        Me.btn_Kunde5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde5.Location = New System.Drawing.Point(284, 140)
        Me.btn_Kunde5.Name = "btn_Kunde5"
        Me.btn_Kunde5.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde5.TabIndex = 6
        Me.btn_Kunde5.Text = "Kunde 5"
        Me.btn_Kunde5.UseVisualStyleBackColor = False
        '
        'btn_Kunde3
        '
        Me.btn_Kunde3.BackColor = System.Drawing.Color.White
        Me.btn_Kunde3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde3.Location = New System.Drawing.Point(557, 3)
        Me.btn_Kunde3.Name = "btn_Kunde3"
        Me.btn_Kunde3.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde3.TabIndex = 7
        Me.btn_Kunde3.Text = "Kunde 3"
        Me.btn_Kunde3.UseVisualStyleBackColor = False
        '
        'Panel_Artikelinfo
        '
        Me.Panel_Artikelinfo.BackColor = System.Drawing.Color.White
        Me.Panel_Artikelinfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Artikelinfo.Controls.Add(Me.btn_Infodisplay)
        Me.Panel_Artikelinfo.Controls.Add(Me.btn_Artikelsuche)
        Me.Panel_Artikelinfo.Controls.Add(Me.PictureBox2)
        Me.Panel_Artikelinfo.Controls.Add(Me.btn_Etikettendrucken)
        Me.Panel_Artikelinfo.Controls.Add(Me.RichTextBox_Artikelinfos)
        Me.Panel_Artikelinfo.Controls.Add(Me.btn_ArtikelansichtSchliessen)
        Me.Panel_Artikelinfo.Controls.Add(Me.textbox_Artikelsuche)
        Me.Panel_Artikelinfo.Controls.Add(Me.Label2)
        Me.Panel_Artikelinfo.Location = New System.Drawing.Point(1095, 6)
        Me.Panel_Artikelinfo.Name = "Panel_Artikelinfo"
        Me.Panel_Artikelinfo.Size = New System.Drawing.Size(998, 488)
        Me.Panel_Artikelinfo.TabIndex = 36
        Me.Panel_Artikelinfo.Visible = False
        '
        'btn_Infodisplay
        '
        Me.btn_Infodisplay.BackColor = System.Drawing.Color.White
        Me.btn_Infodisplay.Enabled = False
        Me.btn_Infodisplay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Infodisplay.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Infodisplay.Location = New System.Drawing.Point(831, 175)
        Me.btn_Infodisplay.Name = "btn_Infodisplay"
        Me.btn_Infodisplay.Size = New System.Drawing.Size(150, 73)
        Me.btn_Infodisplay.TabIndex = 31
        Me.btn_Infodisplay.Text = "Auf Infodisplay anzeigen"
        Me.btn_Infodisplay.UseVisualStyleBackColor = False
        '
        'btn_Artikelsuche
        '
        Me.btn_Artikelsuche.BackColor = System.Drawing.Color.White
        Me.btn_Artikelsuche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Artikelsuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Artikelsuche.Location = New System.Drawing.Point(617, 11)
        Me.btn_Artikelsuche.Name = "btn_Artikelsuche"
        Me.btn_Artikelsuche.Size = New System.Drawing.Size(118, 32)
        Me.btn_Artikelsuche.TabIndex = 30
        Me.btn_Artikelsuche.Text = "Artikelsuche"
        Me.btn_Artikelsuche.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.barcode_gerade
        Me.PictureBox2.Location = New System.Drawing.Point(741, 11)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(84, 29)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'btn_Etikettendrucken
        '
        Me.btn_Etikettendrucken.BackColor = System.Drawing.Color.White
        Me.btn_Etikettendrucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Etikettendrucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Etikettendrucken.Location = New System.Drawing.Point(831, 99)
        Me.btn_Etikettendrucken.Name = "btn_Etikettendrucken"
        Me.btn_Etikettendrucken.Size = New System.Drawing.Size(150, 73)
        Me.btn_Etikettendrucken.TabIndex = 7
        Me.btn_Etikettendrucken.Text = "Artikeletikette drucken"
        Me.btn_Etikettendrucken.UseVisualStyleBackColor = False
        '
        'RichTextBox_Artikelinfos
        '
        Me.RichTextBox_Artikelinfos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox_Artikelinfos.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RichTextBox_Artikelinfos.Location = New System.Drawing.Point(11, 46)
        Me.RichTextBox_Artikelinfos.Name = "RichTextBox_Artikelinfos"
        Me.RichTextBox_Artikelinfos.Size = New System.Drawing.Size(814, 407)
        Me.RichTextBox_Artikelinfos.TabIndex = 6
        Me.RichTextBox_Artikelinfos.Text = ""
        '
        'btn_ArtikelansichtSchliessen
        '
        Me.btn_ArtikelansichtSchliessen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_ArtikelansichtSchliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ArtikelansichtSchliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ArtikelansichtSchliessen.ForeColor = System.Drawing.Color.White
        Me.btn_ArtikelansichtSchliessen.Location = New System.Drawing.Point(831, 380)
        Me.btn_ArtikelansichtSchliessen.Name = "btn_ArtikelansichtSchliessen"
        Me.btn_ArtikelansichtSchliessen.Size = New System.Drawing.Size(150, 73)
        Me.btn_ArtikelansichtSchliessen.TabIndex = 5
        Me.btn_ArtikelansichtSchliessen.Text = "Ansicht schließen"
        Me.btn_ArtikelansichtSchliessen.UseVisualStyleBackColor = False
        '
        'textbox_Artikelsuche
        '
        Me.textbox_Artikelsuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox_Artikelsuche.Location = New System.Drawing.Point(258, 11)
        Me.textbox_Artikelsuche.Name = "textbox_Artikelsuche"
        Me.textbox_Artikelsuche.Size = New System.Drawing.Size(353, 32)
        Me.textbox_Artikelsuche.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(206, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Artikelnummer oder EAN:"
        '
        'Timer1
        '
        Me.Timer1.Interval = 40000
        '
        'Panel_Titel
        '
        Me.Panel_Titel.BackColor = System.Drawing.Color.White
        Me.Panel_Titel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Titel.Controls.Add(Me.Picture_Fingerprint)
        Me.Panel_Titel.Controls.Add(Me.PictureBox_Fiskalmodul)
        Me.Panel_Titel.Controls.Add(Me.pic_bonitflexX)
        Me.Panel_Titel.Controls.Add(Me.lbl_Uhrzeit)
        Me.Panel_Titel.Location = New System.Drawing.Point(-1, -1)
        Me.Panel_Titel.Name = "Panel_Titel"
        Me.Panel_Titel.Size = New System.Drawing.Size(1035, 58)
        Me.Panel_Titel.TabIndex = 37
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 10)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 31
        Me.pic_bonitflexX.TabStop = False
        '
        'lbl_Uhrzeit
        '
        Me.lbl_Uhrzeit.AutoSize = True
        Me.lbl_Uhrzeit.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Uhrzeit.Location = New System.Drawing.Point(602, 12)
        Me.lbl_Uhrzeit.Name = "lbl_Uhrzeit"
        Me.lbl_Uhrzeit.Size = New System.Drawing.Size(355, 28)
        Me.lbl_Uhrzeit.TabIndex = 30
        Me.lbl_Uhrzeit.Text = "Donnerstag, 00. Jänner 2100 00:00"
        '
        'Panel_Mitte
        '
        Me.Panel_Mitte.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde10)
        Me.Panel_Mitte.Controls.Add(Me.ComboBox_weiterekunden)
        Me.Panel_Mitte.Controls.Add(Me.btn_KasseSperren)
        Me.Panel_Mitte.Controls.Add(Me.btn_Rechnungsnachdruck)
        Me.Panel_Mitte.Controls.Add(Me.btn_Terminplaner)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kundebebuchen)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde7)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde9)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde8)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde1)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde2)
        Me.Panel_Mitte.Controls.Add(Me.btn_Bedienerbericht)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde4)
        Me.Panel_Mitte.Controls.Add(Me.btn_Artikelinfo)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde6)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde5)
        Me.Panel_Mitte.Controls.Add(Me.btn_Backoffice)
        Me.Panel_Mitte.Controls.Add(Me.btn_Kunde3)
        Me.Panel_Mitte.Controls.Add(Me.btn_Tagesende)
        Me.Panel_Mitte.Enabled = False
        Me.Panel_Mitte.Location = New System.Drawing.Point(12, 67)
        Me.Panel_Mitte.Name = "Panel_Mitte"
        Me.Panel_Mitte.Size = New System.Drawing.Size(987, 497)
        Me.Panel_Mitte.TabIndex = 14
        Me.Panel_Mitte.Visible = False
        '
        'btn_Kunde10
        '
        Me.btn_Kunde10.BackColor = System.Drawing.Color.White
        Me.btn_Kunde10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde10.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde10.Location = New System.Drawing.Point(9, 396)
        Me.btn_Kunde10.Name = "btn_Kunde10"
        Me.btn_Kunde10.Size = New System.Drawing.Size(250, 63)
        Me.btn_Kunde10.TabIndex = 34
        Me.btn_Kunde10.Text = "Kunde 10"
        Me.btn_Kunde10.UseVisualStyleBackColor = False
        '
        'ComboBox_weiterekunden
        '
        Me.ComboBox_weiterekunden.Font = New System.Drawing.Font("Microsoft YaHei UI", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_weiterekunden.FormattingEnabled = True
        Me.ComboBox_weiterekunden.Location = New System.Drawing.Point(265, 396)
        Me.ComboBox_weiterekunden.Name = "ComboBox_weiterekunden"
        Me.ComboBox_weiterekunden.Size = New System.Drawing.Size(368, 70)
        Me.ComboBox_weiterekunden.TabIndex = 31
        Me.ComboBox_weiterekunden.Visible = False
        '
        'btn_Rechnungsnachdruck
        '
        Me.btn_Rechnungsnachdruck.BackColor = System.Drawing.Color.White
        Me.btn_Rechnungsnachdruck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Rechnungsnachdruck.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Rechnungsnachdruck.Image = CType(resources.GetObject("btn_Rechnungsnachdruck.Image"), System.Drawing.Image)
        Me.btn_Rechnungsnachdruck.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Rechnungsnachdruck.Location = New System.Drawing.Point(826, 2)
        Me.btn_Rechnungsnachdruck.Name = "btn_Rechnungsnachdruck"
        Me.btn_Rechnungsnachdruck.Size = New System.Drawing.Size(150, 60)
        Me.btn_Rechnungsnachdruck.TabIndex = 33
        Me.btn_Rechnungsnachdruck.Text = " Rechnungsnachdruck"
        Me.btn_Rechnungsnachdruck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Rechnungsnachdruck.UseVisualStyleBackColor = False
        '
        'btn_Terminplaner
        '
        Me.btn_Terminplaner.BackColor = System.Drawing.Color.White
        Me.btn_Terminplaner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Terminplaner.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Terminplaner.Image = My.Resources.Resources.kalendersymbol
        Me.btn_Terminplaner.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Terminplaner.Location = New System.Drawing.Point(826, 130)
        Me.btn_Terminplaner.Name = "btn_Terminplaner"
        Me.btn_Terminplaner.Size = New System.Drawing.Size(150, 60)
        Me.btn_Terminplaner.TabIndex = 30
        Me.btn_Terminplaner.Text = " Terminplaner"
        Me.btn_Terminplaner.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Terminplaner.UseVisualStyleBackColor = False
        '
        'btn_Kundebebuchen
        '
        Me.btn_Kundebebuchen.BackColor = System.Drawing.Color.White
        Me.btn_Kundebebuchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kundebebuchen.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_Kundebebuchen.Location = New System.Drawing.Point(639, 396)
        Me.btn_Kundebebuchen.Name = "btn_Kundebebuchen"
        Me.btn_Kundebebuchen.Size = New System.Drawing.Size(168, 85)
        Me.btn_Kundebebuchen.TabIndex = 32
        Me.btn_Kundebebuchen.Text = "weitere Kunden"
        Me.btn_Kundebebuchen.UseVisualStyleBackColor = False
        '
        'btn_Kunde7
        '
        Me.btn_Kunde7.BackColor = System.Drawing.Color.White
        Me.btn_Kunde7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde7.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde7.Location = New System.Drawing.Point(9, 279)
        Me.btn_Kunde7.Name = "btn_Kunde7"
        Me.btn_Kunde7.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde7.TabIndex = 18
        Me.btn_Kunde7.Text = "Kunde 7"
        Me.btn_Kunde7.UseVisualStyleBackColor = False
        '
        'btn_Kunde9
        '
        Me.btn_Kunde9.BackColor = System.Drawing.Color.White
        Me.btn_Kunde9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde9.Location = New System.Drawing.Point(557, 279)
        Me.btn_Kunde9.Name = "btn_Kunde9"
        Me.btn_Kunde9.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde9.TabIndex = 20
        Me.btn_Kunde9.Text = "Kunde 9"
        Me.btn_Kunde9.UseVisualStyleBackColor = False
        '
        'btn_Kunde8
        '
        Me.btn_Kunde8.BackColor = System.Drawing.Color.White
        Me.btn_Kunde8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Kunde8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kunde8.Location = New System.Drawing.Point(284, 279)
        Me.btn_Kunde8.Name = "btn_Kunde8"
        Me.btn_Kunde8.Size = New System.Drawing.Size(250, 100)
        Me.btn_Kunde8.TabIndex = 19
        Me.btn_Kunde8.Text = "Kunde 8"
        Me.btn_Kunde8.UseVisualStyleBackColor = False
        '
        'Timer_Uhrzeit
        '
        Me.Timer_Uhrzeit.Enabled = True
        Me.Timer_Uhrzeit.Interval = 1000
        '
        'Button_Focus
        '
        Me.Button_Focus.Location = New System.Drawing.Point(2147, 125)
        Me.Button_Focus.Name = "Button_Focus"
        Me.Button_Focus.Size = New System.Drawing.Size(75, 23)
        Me.Button_Focus.TabIndex = 1
        Me.Button_Focus.Text = "Focus"
        Me.Button_Focus.UseVisualStyleBackColor = True
        Me.Button_Focus.Visible = False
        '
        'Label_copyright
        '
        Me.Label_copyright.AutoSize = True
        Me.Label_copyright.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_copyright.Location = New System.Drawing.Point(24, 33)
        Me.Label_copyright.Name = "Label_copyright"
        Me.Label_copyright.Size = New System.Drawing.Size(209, 28)
        Me.Label_copyright.TabIndex = 41
        Me.Label_copyright.Text = "© TorleVia FlexX PRO"
        Me.Label_copyright.Visible = False
        '
        'frm_HandelHauptschirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1003, 661)
        Me.Controls.Add(Me.Button_Focus)
        Me.Controls.Add(Me.Panel_Artikelinfo)
        Me.Controls.Add(Me.Panel_Titel)
        Me.Controls.Add(Me.Panel_Mitte)
        Me.Controls.Add(Me.Panel_Fuss)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1019, 700)
        Me.Name = "frm_HandelHauptschirm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TorleVia FlexX Handelskasse"
        Me.Panel_Fuss.ResumeLayout(False)
        Me.Panel_Fuss.PerformLayout()
        CType(Me.PictureBox_Maxerl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Fiskalmodul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture_Fingerprint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Artikelinfo.ResumeLayout(False)
        Me.Panel_Artikelinfo.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Titel.ResumeLayout(False)
        Me.Panel_Titel.PerformLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Mitte.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_schließen As System.Windows.Forms.Button
    Friend WithEvents Panel_Fuss As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Code As System.Windows.Forms.TextBox
    Friend WithEvents lbl_berechtigung As System.Windows.Forms.Label
    Friend WithEvents btn_Kunde6 As System.Windows.Forms.Button
    Friend WithEvents btn_Kunde3 As System.Windows.Forms.Button
    Friend WithEvents btn_Kunde5 As System.Windows.Forms.Button
    Friend WithEvents btn_Kunde4 As System.Windows.Forms.Button
    Friend WithEvents btn_Tagesende As System.Windows.Forms.Button
    Friend WithEvents btn_Backoffice As System.Windows.Forms.Button
    Friend WithEvents btn_Kunde2 As System.Windows.Forms.Button
    Friend WithEvents btn_Kunde1 As System.Windows.Forms.Button
    Friend WithEvents btn_Artikelinfo As System.Windows.Forms.Button
    Friend WithEvents btn_anmelden As System.Windows.Forms.Button
    Friend WithEvents Panel_Artikelinfo As System.Windows.Forms.Panel
    Friend WithEvents textbox_Artikelsuche As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_ArtikelansichtSchliessen As System.Windows.Forms.Button
    Friend WithEvents RichTextBox_Artikelinfos As System.Windows.Forms.RichTextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btn_Etikettendrucken As System.Windows.Forms.Button
    Friend WithEvents btn_Bedienerbericht As System.Windows.Forms.Button
    Friend WithEvents btn_KasseSperren As System.Windows.Forms.Button
    Friend WithEvents Panel_Titel As System.Windows.Forms.Panel
    Friend WithEvents Panel_Mitte As System.Windows.Forms.Panel
    Friend WithEvents btn_Bildschirmtastatur As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Fingerprint As PictureBox
    Friend WithEvents btn_Artikelsuche As Button
    Friend WithEvents btn_Kunde7 As Button
    Friend WithEvents btn_Kunde9 As Button
    Friend WithEvents btn_Kunde8 As Button
    Friend WithEvents btn_Kundebebuchen As Button
    Friend WithEvents ComboBox_weiterekunden As ComboBox
    Friend WithEvents PictureBox_Fiskalmodul As PictureBox
    Friend WithEvents btn_Infodisplay As Button
    Friend WithEvents btn_Terminplaner As Button
    Friend WithEvents lbl_Uhrzeit As Label
    Friend WithEvents Timer_Uhrzeit As Timer
    Friend WithEvents btn_Rechnungsnachdruck As Button
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox_Maxerl As PictureBox
    Friend WithEvents btn_abmelden As Button
    Friend WithEvents Button_Focus As Button
    Friend WithEvents btn_Kunde10 As Button
    Friend WithEvents Label_copyright As Label
End Class
