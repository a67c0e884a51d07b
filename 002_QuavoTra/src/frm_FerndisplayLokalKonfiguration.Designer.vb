<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FerndisplayLokalKonfiguration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FerndisplayLokalKonfiguration))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.btn_backoffice = New System.Windows.Forms.Button()
        Me.btn_steuersätze = New System.Windows.Forms.Button()
        Me.lbl_Datenverzeichnis = New System.Windows.Forms.Label()
        Me.Panel_Hintergrundfarbe = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel_Abruffarbe = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel_Farbe2 = New System.Windows.Forms.Panel()
        Me.TextBox_Zeitspanne2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel_Farbe1 = New System.Windows.Forms.Panel()
        Me.TextBox_Zeitspanne1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_play = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox_sound = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Leerzeile = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Speisenfolgen = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox_drucker = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Bonreihe = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Schriftgroesse = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CheckBox_aelter = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Sortierung = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboBox_Kennung = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_Aktualisierung = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox_Bildschirm = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Panel_Datenbankpfad = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboBox_Schriftart = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CheckBox_EinfacheAnsicht = New System.Windows.Forms.CheckBox()
        Me.CheckBox_KeineRahmen = New System.Windows.Forms.CheckBox()
        Me.RadioButton_Bonansicht = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Listenansicht = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox_Designs = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Datenbankpfad.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(780, 590)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(204, 35)
        Me.btn_schließen.TabIndex = 8
        Me.btn_schließen.Text = "speichern && verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'btn_backoffice
        '
        Me.btn_backoffice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_backoffice.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_backoffice.Image = My.Resources.Resources.zahnrad
        Me.btn_backoffice.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_backoffice.Location = New System.Drawing.Point(557, 591)
        Me.btn_backoffice.Name = "btn_backoffice"
        Me.btn_backoffice.Size = New System.Drawing.Size(209, 34)
        Me.btn_backoffice.TabIndex = 13
        Me.btn_backoffice.Text = " Backoffice aufrufen"
        Me.btn_backoffice.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_backoffice.UseVisualStyleBackColor = True
        '
        'btn_steuersätze
        '
        Me.btn_steuersätze.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_steuersätze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_steuersätze.ForeColor = System.Drawing.Color.White
        Me.btn_steuersätze.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_steuersätze.Location = New System.Drawing.Point(772, 29)
        Me.btn_steuersätze.Name = "btn_steuersätze"
        Me.btn_steuersätze.Size = New System.Drawing.Size(204, 35)
        Me.btn_steuersätze.TabIndex = 107
        Me.btn_steuersätze.Text = " Datenpfad ändern"
        Me.btn_steuersätze.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_steuersätze.UseVisualStyleBackColor = False
        '
        'lbl_Datenverzeichnis
        '
        Me.lbl_Datenverzeichnis.AutoSize = True
        Me.lbl_Datenverzeichnis.Location = New System.Drawing.Point(16, 45)
        Me.lbl_Datenverzeichnis.Name = "lbl_Datenverzeichnis"
        Me.lbl_Datenverzeichnis.Size = New System.Drawing.Size(70, 19)
        Me.lbl_Datenverzeichnis.TabIndex = 108
        Me.lbl_Datenverzeichnis.Text = "aktuell: xy"
        '
        'Panel_Hintergrundfarbe
        '
        Me.Panel_Hintergrundfarbe.BackColor = System.Drawing.Color.Maroon
        Me.Panel_Hintergrundfarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Hintergrundfarbe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Hintergrundfarbe.Location = New System.Drawing.Point(347, 362)
        Me.Panel_Hintergrundfarbe.Name = "Panel_Hintergrundfarbe"
        Me.Panel_Hintergrundfarbe.Size = New System.Drawing.Size(93, 20)
        Me.Panel_Hintergrundfarbe.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label16.Location = New System.Drawing.Point(200, 362)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 19)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Hintergrundfarbe"
        '
        'Panel_Abruffarbe
        '
        Me.Panel_Abruffarbe.BackColor = System.Drawing.Color.LightBlue
        Me.Panel_Abruffarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Abruffarbe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Abruffarbe.Location = New System.Drawing.Point(347, 328)
        Me.Panel_Abruffarbe.Name = "Panel_Abruffarbe"
        Me.Panel_Abruffarbe.Size = New System.Drawing.Size(93, 20)
        Me.Panel_Abruffarbe.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(200, 329)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 19)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Artikel-Abruf-Farbe"
        '
        'Panel_Farbe2
        '
        Me.Panel_Farbe2.BackColor = System.Drawing.Color.OrangeRed
        Me.Panel_Farbe2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Farbe2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Farbe2.Location = New System.Drawing.Point(347, 296)
        Me.Panel_Farbe2.Name = "Panel_Farbe2"
        Me.Panel_Farbe2.Size = New System.Drawing.Size(93, 20)
        Me.Panel_Farbe2.TabIndex = 9
        '
        'TextBox_Zeitspanne2
        '
        Me.TextBox_Zeitspanne2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Zeitspanne2.Location = New System.Drawing.Point(125, 292)
        Me.TextBox_Zeitspanne2.Name = "TextBox_Zeitspanne2"
        Me.TextBox_Zeitspanne2.Size = New System.Drawing.Size(60, 24)
        Me.TextBox_Zeitspanne2.TabIndex = 8
        Me.TextBox_Zeitspanne2.Text = "10"
        Me.TextBox_Zeitspanne2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(449, 297)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 19)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "zeigen"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(200, 295)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 19)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Minuten in der Farbe"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(24, 295)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 19)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Bons nach"
        '
        'Panel_Farbe1
        '
        Me.Panel_Farbe1.BackColor = System.Drawing.Color.Yellow
        Me.Panel_Farbe1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Farbe1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Farbe1.Location = New System.Drawing.Point(347, 264)
        Me.Panel_Farbe1.Name = "Panel_Farbe1"
        Me.Panel_Farbe1.Size = New System.Drawing.Size(93, 20)
        Me.Panel_Farbe1.TabIndex = 4
        '
        'TextBox_Zeitspanne1
        '
        Me.TextBox_Zeitspanne1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Zeitspanne1.Location = New System.Drawing.Point(125, 262)
        Me.TextBox_Zeitspanne1.Name = "TextBox_Zeitspanne1"
        Me.TextBox_Zeitspanne1.Size = New System.Drawing.Size(60, 24)
        Me.TextBox_Zeitspanne1.TabIndex = 3
        Me.TextBox_Zeitspanne1.Text = "5"
        Me.TextBox_Zeitspanne1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(449, 265)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "zeigen"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(200, 265)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Minuten in der Farbe"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(24, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bons nach"
        '
        'btn_play
        '
        Me.btn_play.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_play.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_play.Location = New System.Drawing.Point(876, 486)
        Me.btn_play.Name = "btn_play"
        Me.btn_play.Size = New System.Drawing.Size(108, 27)
        Me.btn_play.TabIndex = 59
        Me.btn_play.Text = "♫ abspielen"
        Me.btn_play.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label17.Location = New System.Drawing.Point(553, 489)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 19)
        Me.Label17.TabIndex = 58
        Me.Label17.Text = "Signalton:"
        '
        'ComboBox_sound
        '
        Me.ComboBox_sound.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_sound.FormattingEnabled = True
        Me.ComboBox_sound.Items.AddRange(New Object() {"kein Sound", "Sound 1", "Sound 2", "Sound 3", "Sound 4", "Sound 5"})
        Me.ComboBox_sound.Location = New System.Drawing.Point(716, 486)
        Me.ComboBox_sound.Name = "ComboBox_sound"
        Me.ComboBox_sound.Size = New System.Drawing.Size(154, 27)
        Me.ComboBox_sound.TabIndex = 57
        '
        'CheckBox_Leerzeile
        '
        Me.CheckBox_Leerzeile.AutoSize = True
        Me.CheckBox_Leerzeile.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Leerzeile.Location = New System.Drawing.Point(143, 599)
        Me.CheckBox_Leerzeile.Name = "CheckBox_Leerzeile"
        Me.CheckBox_Leerzeile.Size = New System.Drawing.Size(320, 23)
        Me.CheckBox_Leerzeile.TabIndex = 56
        Me.CheckBox_Leerzeile.Text = "Leerzeile zwischen Bestellungen in Listenansicht"
        Me.CheckBox_Leerzeile.UseVisualStyleBackColor = True
        '
        'CheckBox_Speisenfolgen
        '
        Me.CheckBox_Speisenfolgen.AutoSize = True
        Me.CheckBox_Speisenfolgen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Speisenfolgen.Location = New System.Drawing.Point(143, 482)
        Me.CheckBox_Speisenfolgen.Name = "CheckBox_Speisenfolgen"
        Me.CheckBox_Speisenfolgen.Size = New System.Drawing.Size(259, 23)
        Me.CheckBox_Speisenfolgen.TabIndex = 55
        Me.CheckBox_Speisenfolgen.Text = "Speisenfolgen in Bonansicht anzeigen"
        Me.CheckBox_Speisenfolgen.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label15.Location = New System.Drawing.Point(553, 390)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 19)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "Drucker:"
        '
        'ComboBox_drucker
        '
        Me.ComboBox_drucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_drucker.FormattingEnabled = True
        Me.ComboBox_drucker.Location = New System.Drawing.Point(716, 387)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New System.Drawing.Size(268, 27)
        Me.ComboBox_drucker.TabIndex = 53
        '
        'CheckBox_Bonreihe
        '
        Me.CheckBox_Bonreihe.AutoSize = True
        Me.CheckBox_Bonreihe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Bonreihe.Location = New System.Drawing.Point(143, 540)
        Me.CheckBox_Bonreihe.Name = "CheckBox_Bonreihe"
        Me.CheckBox_Bonreihe.Size = New System.Drawing.Size(223, 23)
        Me.CheckBox_Bonreihe.TabIndex = 17
        Me.CheckBox_Bonreihe.Text = "nur eine Bonreihe in Bonansicht"
        Me.CheckBox_Bonreihe.UseVisualStyleBackColor = True
        '
        'ComboBox_Schriftgroesse
        '
        Me.ComboBox_Schriftgroesse.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Schriftgroesse.FormattingEnabled = True
        Me.ComboBox_Schriftgroesse.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "28", "30", "36", "48"})
        Me.ComboBox_Schriftgroesse.Location = New System.Drawing.Point(716, 453)
        Me.ComboBox_Schriftgroesse.Name = "ComboBox_Schriftgroesse"
        Me.ComboBox_Schriftgroesse.Size = New System.Drawing.Size(58, 27)
        Me.ComboBox_Schriftgroesse.TabIndex = 15
        Me.ComboBox_Schriftgroesse.Text = "20"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label14.Location = New System.Drawing.Point(553, 456)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 19)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Schriftgröße:"
        '
        'CheckBox_aelter
        '
        Me.CheckBox_aelter.AutoSize = True
        Me.CheckBox_aelter.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_aelter.Location = New System.Drawing.Point(143, 569)
        Me.CheckBox_aelter.Name = "CheckBox_aelter"
        Me.CheckBox_aelter.Size = New System.Drawing.Size(346, 23)
        Me.CheckBox_aelter.TabIndex = 14
        Me.CheckBox_aelter.Text = "Buchungen älter als 4 Stunden nicht mehr anzeigen"
        Me.CheckBox_aelter.UseVisualStyleBackColor = True
        '
        'ComboBox_Sortierung
        '
        Me.ComboBox_Sortierung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Sortierung.FormattingEnabled = True
        Me.ComboBox_Sortierung.Items.AddRange(New Object() {"Tisch und Zeit (Standard)", "neueste Bonierungen unten", "exakte Uhrzeit - neueste Bonierungen unten", "Tischnummer", "neueste Bonierungen oben"})
        Me.ComboBox_Sortierung.Location = New System.Drawing.Point(716, 354)
        Me.ComboBox_Sortierung.Name = "ComboBox_Sortierung"
        Me.ComboBox_Sortierung.Size = New System.Drawing.Size(268, 27)
        Me.ComboBox_Sortierung.TabIndex = 12
        Me.ComboBox_Sortierung.Text = "Tisch und Zeit (Standard)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(553, 357)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 19)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Sortierung:"
        '
        'ComboBox_Kennung
        '
        Me.ComboBox_Kennung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Kennung.FormattingEnabled = True
        Me.ComboBox_Kennung.Items.AddRange(New Object() {"Ferndisplay 1", "Ferndisplay 2", "Ferndisplay 3"})
        Me.ComboBox_Kennung.Location = New System.Drawing.Point(716, 321)
        Me.ComboBox_Kennung.Name = "ComboBox_Kennung"
        Me.ComboBox_Kennung.Size = New System.Drawing.Size(268, 27)
        Me.ComboBox_Kennung.TabIndex = 4
        Me.ComboBox_Kennung.Text = "Ferndisplay 1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(553, 324)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 19)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Displaykennung:"
        '
        'Label_Aktualisierung
        '
        Me.Label_Aktualisierung.AutoSize = True
        Me.Label_Aktualisierung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Aktualisierung.Location = New System.Drawing.Point(553, 267)
        Me.Label_Aktualisierung.Name = "Label_Aktualisierung"
        Me.Label_Aktualisierung.Size = New System.Drawing.Size(99, 19)
        Me.Label_Aktualisierung.TabIndex = 3
        Me.Label_Aktualisierung.Text = "Aktualisierung:"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(716, 262)
        Me.TrackBar1.Maximum = 20
        Me.TrackBar1.Minimum = 3
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(268, 45)
        Me.TrackBar1.TabIndex = 0
        Me.TrackBar1.Value = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(144, 434)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(284, 19)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Änderungen werden beim Neustart wirksam!"
        '
        'ComboBox_Bildschirm
        '
        Me.ComboBox_Bildschirm.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Bildschirm.FormattingEnabled = True
        Me.ComboBox_Bildschirm.Location = New System.Drawing.Point(143, 404)
        Me.ComboBox_Bildschirm.Name = "ComboBox_Bildschirm"
        Me.ComboBox_Bildschirm.Size = New System.Drawing.Size(354, 27)
        Me.ComboBox_Bildschirm.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 406)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 19)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Ausgabeschirm:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(22, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(461, 28)
        Me.Label8.TabIndex = 193
        Me.Label8.Text = "Küchendisplay / Ferndisplay konfigurieren"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(746, 18)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 194
        Me.pic_bonitflexX.TabStop = False
        '
        'Panel_Datenbankpfad
        '
        Me.Panel_Datenbankpfad.Controls.Add(Me.Label9)
        Me.Panel_Datenbankpfad.Controls.Add(Me.btn_steuersätze)
        Me.Panel_Datenbankpfad.Controls.Add(Me.lbl_Datenverzeichnis)
        Me.Panel_Datenbankpfad.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Datenbankpfad.Location = New System.Drawing.Point(8, 71)
        Me.Panel_Datenbankpfad.Name = "Panel_Datenbankpfad"
        Me.Panel_Datenbankpfad.Size = New System.Drawing.Size(988, 77)
        Me.Panel_Datenbankpfad.TabIndex = 195
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(16, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(334, 19)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Datenbankpfad zur TorleVia FlexX PRO Datenbank:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(24, 225)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(155, 19)
        Me.Label18.TabIndex = 196
        Me.Label18.Text = "Farben und Intervalle:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(553, 225)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(161, 19)
        Me.Label19.TabIndex = 197
        Me.Label19.Text = "Sonstige Einstellungen;"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(24, 483)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 19)
        Me.Label20.TabIndex = 198
        Me.Label20.Text = "Anzeige:"
        '
        'ComboBox_Schriftart
        '
        Me.ComboBox_Schriftart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Schriftart.FormattingEnabled = True
        Me.ComboBox_Schriftart.Items.AddRange(New Object() {"Verdana", "Tahoma", "Courier New", "Microsoft YaHei UI", "Arial"})
        Me.ComboBox_Schriftart.Location = New System.Drawing.Point(716, 420)
        Me.ComboBox_Schriftart.Name = "ComboBox_Schriftart"
        Me.ComboBox_Schriftart.Size = New System.Drawing.Size(268, 27)
        Me.ComboBox_Schriftart.TabIndex = 199
        Me.ComboBox_Schriftart.Text = "Microsoft YaHei UI"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label21.Location = New System.Drawing.Point(553, 423)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 19)
        Me.Label21.TabIndex = 200
        Me.Label21.Text = "Schriftrart:"
        '
        'CheckBox_EinfacheAnsicht
        '
        Me.CheckBox_EinfacheAnsicht.AutoSize = True
        Me.CheckBox_EinfacheAnsicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_EinfacheAnsicht.Location = New System.Drawing.Point(143, 511)
        Me.CheckBox_EinfacheAnsicht.Name = "CheckBox_EinfacheAnsicht"
        Me.CheckBox_EinfacheAnsicht.Size = New System.Drawing.Size(337, 23)
        Me.CheckBox_EinfacheAnsicht.TabIndex = 201
        Me.CheckBox_EinfacheAnsicht.Text = "einfache Ansicht (dunkler Hintergrund empfohlen)"
        Me.CheckBox_EinfacheAnsicht.UseVisualStyleBackColor = True
        '
        'CheckBox_KeineRahmen
        '
        Me.CheckBox_KeineRahmen.AutoSize = True
        Me.CheckBox_KeineRahmen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_KeineRahmen.Location = New System.Drawing.Point(381, 540)
        Me.CheckBox_KeineRahmen.Name = "CheckBox_KeineRahmen"
        Me.CheckBox_KeineRahmen.Size = New System.Drawing.Size(114, 23)
        Me.CheckBox_KeineRahmen.TabIndex = 202
        Me.CheckBox_KeineRahmen.Text = "keine Rahmen"
        Me.CheckBox_KeineRahmen.UseVisualStyleBackColor = True
        '
        'RadioButton_Bonansicht
        '
        Me.RadioButton_Bonansicht.AutoSize = True
        Me.RadioButton_Bonansicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_Bonansicht.Location = New System.Drawing.Point(716, 521)
        Me.RadioButton_Bonansicht.Name = "RadioButton_Bonansicht"
        Me.RadioButton_Bonansicht.Size = New System.Drawing.Size(95, 23)
        Me.RadioButton_Bonansicht.TabIndex = 203
        Me.RadioButton_Bonansicht.TabStop = True
        Me.RadioButton_Bonansicht.Text = "Bonansicht"
        Me.RadioButton_Bonansicht.UseVisualStyleBackColor = True
        '
        'RadioButton_Listenansicht
        '
        Me.RadioButton_Listenansicht.AutoSize = True
        Me.RadioButton_Listenansicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_Listenansicht.Location = New System.Drawing.Point(855, 521)
        Me.RadioButton_Listenansicht.Name = "RadioButton_Listenansicht"
        Me.RadioButton_Listenansicht.Size = New System.Drawing.Size(107, 23)
        Me.RadioButton_Listenansicht.TabIndex = 204
        Me.RadioButton_Listenansicht.TabStop = True
        Me.RadioButton_Listenansicht.Text = "Listenansicht"
        Me.RadioButton_Listenansicht.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label22.Location = New System.Drawing.Point(553, 521)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(102, 19)
        Me.Label22.TabIndex = 205
        Me.Label22.Text = "Anzeigeformat:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(24, 166)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(176, 19)
        Me.Label23.TabIndex = 206
        Me.Label23.Text = "Design-Voreinstellungen:"
        '
        'ComboBox_Designs
        '
        Me.ComboBox_Designs.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Designs.FormattingEnabled = True
        Me.ComboBox_Designs.Items.AddRange(New Object() {"Bitte wählen Sie ein Design aus oder treffen Sie alle Einstellungen manuell ...", "1920x1080 | weißer Hintergrund | Standard Design | 2 Bonreihen", "1920x1080 | dunkler Hintergrund | Neues Design | 1 Bonreihe", "1920x1080 | dunkler Hintergrund | Neues Design | 2 Bonreihen"})
        Me.ComboBox_Designs.Location = New System.Drawing.Point(228, 163)
        Me.ComboBox_Designs.Name = "ComboBox_Designs"
        Me.ComboBox_Designs.Size = New System.Drawing.Size(756, 27)
        Me.ComboBox_Designs.TabIndex = 207
        Me.ComboBox_Designs.Text = "Bitte wählen Sie ein Design aus oder treffen Sie alle Einstellungen manuell ..."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(229, 194)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(284, 19)
        Me.Label24.TabIndex = 208
        Me.Label24.Text = "Änderungen werden beim Neustart wirksam!"
        '
        'frm_FerndisplayLokalKonfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 650)
        Me.Controls.Add(Me.ComboBox_Designs)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.RadioButton_Listenansicht)
        Me.Controls.Add(Me.RadioButton_Bonansicht)
        Me.Controls.Add(Me.CheckBox_KeineRahmen)
        Me.Controls.Add(Me.ComboBox_Bildschirm)
        Me.Controls.Add(Me.CheckBox_EinfacheAnsicht)
        Me.Controls.Add(Me.ComboBox_Schriftart)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.btn_play)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.ComboBox_sound)
        Me.Controls.Add(Me.CheckBox_Leerzeile)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CheckBox_Speisenfolgen)
        Me.Controls.Add(Me.Panel_Hintergrundfarbe)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Panel_Datenbankpfad)
        Me.Controls.Add(Me.ComboBox_drucker)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CheckBox_Bonreihe)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboBox_Schriftgroesse)
        Me.Controls.Add(Me.Panel_Abruffarbe)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.CheckBox_aelter)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboBox_Sortierung)
        Me.Controls.Add(Me.btn_backoffice)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Panel_Farbe2)
        Me.Controls.Add(Me.ComboBox_Kennung)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox_Zeitspanne2)
        Me.Controls.Add(Me.Label_Aktualisierung)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Panel_Farbe1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_Zeitspanne1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_FerndisplayLokalKonfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Ferndisplay Konfiguration"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Datenbankpfad.ResumeLayout(False)
        Me.Panel_Datenbankpfad.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_schließen As Button
    Friend WithEvents btn_steuersätze As Button
    Friend WithEvents lbl_Datenverzeichnis As Label
    Friend WithEvents Panel_Farbe2 As Panel
    Friend WithEvents TextBox_Zeitspanne2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel_Farbe1 As Panel
    Friend WithEvents TextBox_Zeitspanne1 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents Panel_Abruffarbe As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Label_Aktualisierung As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents ComboBox_Kennung As ComboBox
    Friend WithEvents ComboBox_Bildschirm As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents ComboBox_Sortierung As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents CheckBox_aelter As CheckBox
    Friend WithEvents ComboBox_Schriftgroesse As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents CheckBox_Bonreihe As CheckBox
    Friend WithEvents Label15 As Label
    Friend WithEvents ComboBox_drucker As ComboBox
    Friend WithEvents CheckBox_Speisenfolgen As CheckBox
    Friend WithEvents CheckBox_Leerzeile As CheckBox
    Friend WithEvents btn_backoffice As Button
    Friend WithEvents Panel_Hintergrundfarbe As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents btn_play As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents ComboBox_sound As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Panel_Datenbankpfad As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents ComboBox_Schriftart As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents CheckBox_EinfacheAnsicht As CheckBox
    Friend WithEvents CheckBox_KeineRahmen As CheckBox
    Friend WithEvents RadioButton_Bonansicht As RadioButton
    Friend WithEvents RadioButton_Listenansicht As RadioButton
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents ComboBox_Designs As ComboBox
    Friend WithEvents Label24 As Label
End Class
