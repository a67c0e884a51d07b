<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GrafischerTischplan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_GrafischerTischplan))
        Me.panel_oben = New System.Windows.Forms.Panel()
        Me.Button_Vorschau = New System.Windows.Forms.Button()
        Me.ComboBox_Schriftart = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.lbl_VG = New System.Windows.Forms.Label()
        Me.ComboBox_Schriftgroesse = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Beschriftung = New System.Windows.Forms.TextBox()
        Me.btn_Plan5 = New System.Windows.Forms.Button()
        Me.btn_Plan4 = New System.Windows.Forms.Button()
        Me.btn_Plan3 = New System.Windows.Forms.Button()
        Me.btn_Plan2 = New System.Windows.Forms.Button()
        Me.btn_Plan1 = New System.Windows.Forms.Button()
        Me.Panel_Unten = New System.Windows.Forms.Panel()
        Me.Button_ButtonFarbeAendern = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel_Werkzeugleiste = New System.Windows.Forms.Panel()
        Me.btn_color6 = New System.Windows.Forms.Button()
        Me.btn_ColorStandard = New System.Windows.Forms.Button()
        Me.btn_Color5 = New System.Windows.Forms.Button()
        Me.btn_Color4 = New System.Windows.Forms.Button()
        Me.btn_Color3 = New System.Windows.Forms.Button()
        Me.btn_Color2 = New System.Windows.Forms.Button()
        Me.btn_Color1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_font = New System.Windows.Forms.Button()
        Me.CheckBox_TischNummerTransparent = New System.Windows.Forms.CheckBox()
        Me.TextBox_Texteingabe = New System.Windows.Forms.TextBox()
        Me.btn_ElementImportieren = New System.Windows.Forms.Button()
        Me.lbl_texteingabe = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_50 = New System.Windows.Forms.Panel()
        Me.Panel_150 = New System.Windows.Forms.Panel()
        Me.ComboBox_Shape = New System.Windows.Forms.ComboBox()
        Me.Panel_100 = New System.Windows.Forms.Panel()
        Me.lbl_Tischformen = New System.Windows.Forms.Label()
        Me.btn_Close_Tischpanel = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HintergrundfarbeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panel_oben.SuspendLayout()
        Me.Panel_Unten.SuspendLayout()
        Me.Panel_Werkzeugleiste.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel_oben
        '
        Me.panel_oben.BackColor = System.Drawing.Color.White
        Me.panel_oben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_oben.Controls.Add(Me.Button_Vorschau)
        Me.panel_oben.Controls.Add(Me.ComboBox_Schriftart)
        Me.panel_oben.Controls.Add(Me.Button2)
        Me.panel_oben.Controls.Add(Me.btn_loeschen)
        Me.panel_oben.Controls.Add(Me.btn_speichern)
        Me.panel_oben.Location = New System.Drawing.Point(-1, -1)
        Me.panel_oben.Name = "panel_oben"
        Me.panel_oben.Size = New System.Drawing.Size(1094, 45)
        Me.panel_oben.TabIndex = 9
        '
        'Button_Vorschau
        '
        Me.Button_Vorschau.BackColor = System.Drawing.Color.White
        Me.Button_Vorschau.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Vorschau.Location = New System.Drawing.Point(3, 6)
        Me.Button_Vorschau.Name = "Button_Vorschau"
        Me.Button_Vorschau.Size = New System.Drawing.Size(115, 30)
        Me.Button_Vorschau.TabIndex = 41
        Me.Button_Vorschau.Text = "Vorschau"
        Me.Button_Vorschau.UseVisualStyleBackColor = False
        '
        'ComboBox_Schriftart
        '
        Me.ComboBox_Schriftart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Schriftart.FormattingEnabled = True
        Me.ComboBox_Schriftart.Items.AddRange(New Object() {"Arial", "Verdana", "Times New Roman", "Microsoft Sans Serif"})
        Me.ComboBox_Schriftart.Location = New System.Drawing.Point(670, 9)
        Me.ComboBox_Schriftart.Name = "ComboBox_Schriftart"
        Me.ComboBox_Schriftart.Size = New System.Drawing.Size(66, 27)
        Me.ComboBox_Schriftart.TabIndex = 34
        Me.ComboBox_Schriftart.Text = "Microsoft Sans Serif"
        Me.ComboBox_Schriftart.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button2.Image = My.Resources.aufzaehlungszeichen
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(402, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(178, 30)
        Me.Button2.TabIndex = 37
        Me.Button2.Text = " Tischnamen ändern"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.White
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschen.Image = My.Resources.papierkorbschwarz16hoch
        Me.btn_loeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen.Location = New System.Drawing.Point(301, 6)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(96, 30)
        Me.btn_loeschen.TabIndex = 30
        Me.btn_loeschen.Text = " löschen"
        Me.btn_loeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.White
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.Image = My.Resources.floppyicon16
        Me.btn_speichern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_speichern.Location = New System.Drawing.Point(123, 6)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(173, 30)
        Me.btn_speichern.TabIndex = 32
        Me.btn_speichern.Text = " Tischplan speichern"
        Me.btn_speichern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'lbl_VG
        '
        Me.lbl_VG.AutoSize = True
        Me.lbl_VG.BackColor = System.Drawing.Color.White
        Me.lbl_VG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_VG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_VG.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_VG.Location = New System.Drawing.Point(7, 158)
        Me.lbl_VG.Name = "lbl_VG"
        Me.lbl_VG.Size = New System.Drawing.Size(47, 40)
        Me.lbl_VG.TabIndex = 31
        Me.lbl_VG.Text = "aktive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Farbe"
        Me.lbl_VG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_VG.Visible = False
        '
        'ComboBox_Schriftgroesse
        '
        Me.ComboBox_Schriftgroesse.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Schriftgroesse.FormattingEnabled = True
        Me.ComboBox_Schriftgroesse.Items.AddRange(New Object() {"6", "8", "10", "12", "14", "16", "18", "20"})
        Me.ComboBox_Schriftgroesse.Location = New System.Drawing.Point(342, 199)
        Me.ComboBox_Schriftgroesse.Name = "ComboBox_Schriftgroesse"
        Me.ComboBox_Schriftgroesse.Size = New System.Drawing.Size(42, 27)
        Me.ComboBox_Schriftgroesse.TabIndex = 33
        Me.ComboBox_Schriftgroesse.Text = "10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(717, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 19)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Tastenbeschriftung:"
        '
        'txt_Beschriftung
        '
        Me.txt_Beschriftung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.txt_Beschriftung.Location = New System.Drawing.Point(721, 33)
        Me.txt_Beschriftung.Name = "txt_Beschriftung"
        Me.txt_Beschriftung.Size = New System.Drawing.Size(170, 24)
        Me.txt_Beschriftung.TabIndex = 24
        '
        'btn_Plan5
        '
        Me.btn_Plan5.BackColor = System.Drawing.Color.White
        Me.btn_Plan5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_Plan5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Plan5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plan5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Plan5.Location = New System.Drawing.Point(565, 0)
        Me.btn_Plan5.Name = "btn_Plan5"
        Me.btn_Plan5.Size = New System.Drawing.Size(142, 70)
        Me.btn_Plan5.TabIndex = 17
        Me.btn_Plan5.Text = "Stammgast"
        Me.btn_Plan5.UseVisualStyleBackColor = False
        '
        'btn_Plan4
        '
        Me.btn_Plan4.BackColor = System.Drawing.Color.White
        Me.btn_Plan4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_Plan4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Plan4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plan4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Plan4.Location = New System.Drawing.Point(424, 0)
        Me.btn_Plan4.Name = "btn_Plan4"
        Me.btn_Plan4.Size = New System.Drawing.Size(142, 70)
        Me.btn_Plan4.TabIndex = 15
        Me.btn_Plan4.Text = "Lobby"
        Me.btn_Plan4.UseVisualStyleBackColor = False
        '
        'btn_Plan3
        '
        Me.btn_Plan3.BackColor = System.Drawing.Color.White
        Me.btn_Plan3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_Plan3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Plan3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plan3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Plan3.Location = New System.Drawing.Point(283, 0)
        Me.btn_Plan3.Name = "btn_Plan3"
        Me.btn_Plan3.Size = New System.Drawing.Size(142, 70)
        Me.btn_Plan3.TabIndex = 14
        Me.btn_Plan3.Text = "Bar"
        Me.btn_Plan3.UseVisualStyleBackColor = False
        '
        'btn_Plan2
        '
        Me.btn_Plan2.BackColor = System.Drawing.Color.White
        Me.btn_Plan2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_Plan2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Plan2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plan2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Plan2.Location = New System.Drawing.Point(142, 0)
        Me.btn_Plan2.Name = "btn_Plan2"
        Me.btn_Plan2.Size = New System.Drawing.Size(142, 70)
        Me.btn_Plan2.TabIndex = 13
        Me.btn_Plan2.Text = "Cafe"
        Me.btn_Plan2.UseVisualStyleBackColor = False
        '
        'btn_Plan1
        '
        Me.btn_Plan1.BackColor = System.Drawing.Color.White
        Me.btn_Plan1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_Plan1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Plan1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plan1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Plan1.Location = New System.Drawing.Point(1, 0)
        Me.btn_Plan1.Name = "btn_Plan1"
        Me.btn_Plan1.Size = New System.Drawing.Size(142, 70)
        Me.btn_Plan1.TabIndex = 12
        Me.btn_Plan1.Text = "Restaurant"
        Me.btn_Plan1.UseVisualStyleBackColor = False
        '
        'Panel_Unten
        '
        Me.Panel_Unten.BackColor = System.Drawing.Color.White
        Me.Panel_Unten.Controls.Add(Me.Button_ButtonFarbeAendern)
        Me.Panel_Unten.Controls.Add(Me.btn_Plan1)
        Me.Panel_Unten.Controls.Add(Me.btn_Plan2)
        Me.Panel_Unten.Controls.Add(Me.btn_Plan3)
        Me.Panel_Unten.Controls.Add(Me.btn_Plan4)
        Me.Panel_Unten.Controls.Add(Me.txt_Beschriftung)
        Me.Panel_Unten.Controls.Add(Me.Label1)
        Me.Panel_Unten.Controls.Add(Me.btn_Plan5)
        Me.Panel_Unten.Location = New System.Drawing.Point(-1, 698)
        Me.Panel_Unten.Name = "Panel_Unten"
        Me.Panel_Unten.Size = New System.Drawing.Size(2800, 82)
        Me.Panel_Unten.TabIndex = 10
        '
        'Button_ButtonFarbeAendern
        '
        Me.Button_ButtonFarbeAendern.BackColor = System.Drawing.Color.White
        Me.Button_ButtonFarbeAendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ButtonFarbeAendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_ButtonFarbeAendern.Location = New System.Drawing.Point(896, 27)
        Me.Button_ButtonFarbeAendern.Name = "Button_ButtonFarbeAendern"
        Me.Button_ButtonFarbeAendern.Size = New System.Drawing.Size(100, 30)
        Me.Button_ButtonFarbeAendern.TabIndex = 33
        Me.Button_ButtonFarbeAendern.Text = "Tastenfarbe"
        Me.Button_ButtonFarbeAendern.UseVisualStyleBackColor = False
        '
        'Panel_Werkzeugleiste
        '
        Me.Panel_Werkzeugleiste.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Werkzeugleiste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_color6)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_ColorStandard)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_Color5)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_Color4)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_Color3)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_Color2)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_Color1)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.Label2)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_font)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.CheckBox_TischNummerTransparent)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.ComboBox_Schriftgroesse)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.TextBox_Texteingabe)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.lbl_VG)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_ElementImportieren)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.lbl_texteingabe)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.Label3)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.Panel1)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.Panel_50)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.Panel_150)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.ComboBox_Shape)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.Panel_100)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.lbl_Tischformen)
        Me.Panel_Werkzeugleiste.Controls.Add(Me.btn_Close_Tischpanel)
        Me.Panel_Werkzeugleiste.Location = New System.Drawing.Point(459, 243)
        Me.Panel_Werkzeugleiste.Name = "Panel_Werkzeugleiste"
        Me.Panel_Werkzeugleiste.Size = New System.Drawing.Size(392, 281)
        Me.Panel_Werkzeugleiste.TabIndex = 12
        '
        'btn_color6
        '
        Me.btn_color6.BackColor = System.Drawing.Color.Orange
        Me.btn_color6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_color6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_color6.Location = New System.Drawing.Point(346, 232)
        Me.btn_color6.Name = "btn_color6"
        Me.btn_color6.Size = New System.Drawing.Size(38, 40)
        Me.btn_color6.TabIndex = 196
        Me.btn_color6.UseVisualStyleBackColor = False
        '
        'btn_ColorStandard
        '
        Me.btn_ColorStandard.BackColor = System.Drawing.Color.White
        Me.btn_ColorStandard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ColorStandard.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ColorStandard.Location = New System.Drawing.Point(7, 232)
        Me.btn_ColorStandard.Name = "btn_ColorStandard"
        Me.btn_ColorStandard.Size = New System.Drawing.Size(137, 40)
        Me.btn_ColorStandard.TabIndex = 195
        Me.btn_ColorStandard.Text = "eigene Farbe"
        Me.btn_ColorStandard.UseVisualStyleBackColor = False
        '
        'btn_Color5
        '
        Me.btn_Color5.BackColor = System.Drawing.Color.Orange
        Me.btn_Color5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Color5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Color5.Location = New System.Drawing.Point(306, 232)
        Me.btn_Color5.Name = "btn_Color5"
        Me.btn_Color5.Size = New System.Drawing.Size(38, 40)
        Me.btn_Color5.TabIndex = 194
        Me.btn_Color5.UseVisualStyleBackColor = False
        '
        'btn_Color4
        '
        Me.btn_Color4.BackColor = System.Drawing.Color.DarkTurquoise
        Me.btn_Color4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Color4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Color4.Location = New System.Drawing.Point(266, 232)
        Me.btn_Color4.Name = "btn_Color4"
        Me.btn_Color4.Size = New System.Drawing.Size(38, 40)
        Me.btn_Color4.TabIndex = 193
        Me.btn_Color4.UseVisualStyleBackColor = False
        '
        'btn_Color3
        '
        Me.btn_Color3.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Color3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Color3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Color3.Location = New System.Drawing.Point(226, 232)
        Me.btn_Color3.Name = "btn_Color3"
        Me.btn_Color3.Size = New System.Drawing.Size(38, 40)
        Me.btn_Color3.TabIndex = 192
        Me.btn_Color3.UseVisualStyleBackColor = False
        '
        'btn_Color2
        '
        Me.btn_Color2.BackColor = System.Drawing.Color.Silver
        Me.btn_Color2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Color2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Color2.Location = New System.Drawing.Point(186, 232)
        Me.btn_Color2.Name = "btn_Color2"
        Me.btn_Color2.Size = New System.Drawing.Size(38, 40)
        Me.btn_Color2.TabIndex = 191
        Me.btn_Color2.UseVisualStyleBackColor = False
        '
        'btn_Color1
        '
        Me.btn_Color1.BackColor = System.Drawing.Color.Gray
        Me.btn_Color1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Color1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Color1.Location = New System.Drawing.Point(146, 232)
        Me.btn_Color1.Name = "btn_Color1"
        Me.btn_Color1.Size = New System.Drawing.Size(38, 40)
        Me.btn_Color1.TabIndex = 190
        Me.btn_Color1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(222, 202)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Schriftartgröße:"
        '
        'btn_font
        '
        Me.btn_font.BackColor = System.Drawing.Color.White
        Me.btn_font.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_font.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_font.Location = New System.Drawing.Point(233, 42)
        Me.btn_font.Name = "btn_font"
        Me.btn_font.Size = New System.Drawing.Size(151, 35)
        Me.btn_font.TabIndex = 40
        Me.btn_font.Text = "Schriftart ändern"
        Me.btn_font.UseVisualStyleBackColor = False
        Me.btn_font.Visible = False
        '
        'CheckBox_TischNummerTransparent
        '
        Me.CheckBox_TischNummerTransparent.AutoSize = True
        Me.CheckBox_TischNummerTransparent.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_TischNummerTransparent.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_TischNummerTransparent.Location = New System.Drawing.Point(7, 201)
        Me.CheckBox_TischNummerTransparent.Name = "CheckBox_TischNummerTransparent"
        Me.CheckBox_TischNummerTransparent.Size = New System.Drawing.Size(186, 23)
        Me.CheckBox_TischNummerTransparent.TabIndex = 41
        Me.CheckBox_TischNummerTransparent.Text = "Tischnummer transparent"
        Me.CheckBox_TischNummerTransparent.UseVisualStyleBackColor = True
        '
        'TextBox_Texteingabe
        '
        Me.TextBox_Texteingabe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Texteingabe.Location = New System.Drawing.Point(69, 78)
        Me.TextBox_Texteingabe.Name = "TextBox_Texteingabe"
        Me.TextBox_Texteingabe.Size = New System.Drawing.Size(150, 24)
        Me.TextBox_Texteingabe.TabIndex = 39
        Me.TextBox_Texteingabe.Visible = False
        '
        'btn_ElementImportieren
        '
        Me.btn_ElementImportieren.BackColor = System.Drawing.Color.White
        Me.btn_ElementImportieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ElementImportieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ElementImportieren.Location = New System.Drawing.Point(69, 132)
        Me.btn_ElementImportieren.Name = "btn_ElementImportieren"
        Me.btn_ElementImportieren.Size = New System.Drawing.Size(150, 61)
        Me.btn_ElementImportieren.TabIndex = 37
        Me.btn_ElementImportieren.Text = "Element " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "importieren ..."
        Me.btn_ElementImportieren.UseVisualStyleBackColor = False
        Me.btn_ElementImportieren.Visible = False
        '
        'lbl_texteingabe
        '
        Me.lbl_texteingabe.AutoSize = True
        Me.lbl_texteingabe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_texteingabe.Location = New System.Drawing.Point(3, 78)
        Me.lbl_texteingabe.Name = "lbl_texteingabe"
        Me.lbl_texteingabe.Size = New System.Drawing.Size(38, 19)
        Me.lbl_texteingabe.TabIndex = 38
        Me.lbl_texteingabe.Text = "Text:"
        Me.lbl_texteingabe.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(3, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 19)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Form:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(0, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(451, 1)
        Me.Panel1.TabIndex = 33
        '
        'Panel_50
        '
        Me.Panel_50.BackColor = System.Drawing.Color.White
        Me.Panel_50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_50.Location = New System.Drawing.Point(69, 142)
        Me.Panel_50.Name = "Panel_50"
        Me.Panel_50.Size = New System.Drawing.Size(51, 51)
        Me.Panel_50.TabIndex = 31
        '
        'Panel_150
        '
        Me.Panel_150.BackColor = System.Drawing.Color.White
        Me.Panel_150.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_150.Location = New System.Drawing.Point(233, 42)
        Me.Panel_150.Name = "Panel_150"
        Me.Panel_150.Size = New System.Drawing.Size(151, 151)
        Me.Panel_150.TabIndex = 30
        '
        'ComboBox_Shape
        '
        Me.ComboBox_Shape.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Shape.FormattingEnabled = True
        Me.ComboBox_Shape.Items.AddRange(New Object() {"quadratisch", "rechteckig hoch", "rechteckig quer", "Pfeil links", "Pfeil rechts", "Pfeil oben", "Pfeil unten", "Stuhl links", "Stuhl rechts", "Stuhl oben", "Stuhl unten", "Pflanzen", "Pflanzen1", "Pflanzen2", "Strukturen", "Eigene Elemente", "Text"})
        Me.ComboBox_Shape.Location = New System.Drawing.Point(69, 45)
        Me.ComboBox_Shape.Name = "ComboBox_Shape"
        Me.ComboBox_Shape.Size = New System.Drawing.Size(150, 27)
        Me.ComboBox_Shape.TabIndex = 29
        Me.ComboBox_Shape.Text = "quadratisch"
        '
        'Panel_100
        '
        Me.Panel_100.BackColor = System.Drawing.Color.White
        Me.Panel_100.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_100.Location = New System.Drawing.Point(126, 92)
        Me.Panel_100.Name = "Panel_100"
        Me.Panel_100.Size = New System.Drawing.Size(101, 101)
        Me.Panel_100.TabIndex = 27
        '
        'lbl_Tischformen
        '
        Me.lbl_Tischformen.AutoSize = True
        Me.lbl_Tischformen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Tischformen.Location = New System.Drawing.Point(33, 3)
        Me.lbl_Tischformen.Name = "lbl_Tischformen"
        Me.lbl_Tischformen.Size = New System.Drawing.Size(122, 19)
        Me.lbl_Tischformen.TabIndex = 25
        Me.lbl_Tischformen.Text = "Zeichenwerkzeuge"
        '
        'btn_Close_Tischpanel
        '
        Me.btn_Close_Tischpanel.BackgroundImage = My.Resources.zahnrad
        Me.btn_Close_Tischpanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Close_Tischpanel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Close_Tischpanel.Location = New System.Drawing.Point(-1, -1)
        Me.btn_Close_Tischpanel.Name = "btn_Close_Tischpanel"
        Me.btn_Close_Tischpanel.Size = New System.Drawing.Size(29, 28)
        Me.btn_Close_Tischpanel.TabIndex = 24
        Me.btn_Close_Tischpanel.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HintergrundfarbeToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(231, 28)
        '
        'HintergrundfarbeToolStripMenuItem
        '
        Me.HintergrundfarbeToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.HintergrundfarbeToolStripMenuItem.Name = "HintergrundfarbeToolStripMenuItem"
        Me.HintergrundfarbeToolStripMenuItem.Size = New System.Drawing.Size(230, 24)
        Me.HintergrundfarbeToolStripMenuItem.Text = "Hintergrundfarbe ändern"
        '
        'frm_GrafischerTischplan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 768)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Panel_Werkzeugleiste)
        Me.Controls.Add(Me.Panel_Unten)
        Me.Controls.Add(Me.panel_oben)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frm_GrafischerTischplan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - GrafischerTischplan"
        Me.panel_oben.ResumeLayout(False)
        Me.Panel_Unten.ResumeLayout(False)
        Me.Panel_Unten.PerformLayout()
        Me.Panel_Werkzeugleiste.ResumeLayout(False)
        Me.Panel_Werkzeugleiste.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panel_oben As Panel
    Friend WithEvents btn_Plan5 As Button
    Friend WithEvents btn_Plan3 As Button
    Friend WithEvents btn_Plan2 As Button
    Friend WithEvents btn_Plan1 As Button
    Friend WithEvents Panel_Unten As Panel
    Friend WithEvents btn_Plan4 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_Beschriftung As TextBox
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents lbl_VG As Label
    Friend WithEvents Panel_Werkzeugleiste As Panel
    Friend WithEvents lbl_Tischformen As Label
    Friend WithEvents btn_Close_Tischpanel As Button
    Friend WithEvents Panel_50 As Panel
    Friend WithEvents Panel_150 As Panel
    Friend WithEvents ComboBox_Shape As ComboBox
    Friend WithEvents Panel_100 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btn_loeschen As Button
    Friend WithEvents btn_speichern As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox_Schriftart As ComboBox
    Friend WithEvents ComboBox_Schriftgroesse As ComboBox
    Friend WithEvents Button2 As Button
    Friend WithEvents btn_ElementImportieren As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TextBox_Texteingabe As TextBox
    Friend WithEvents lbl_texteingabe As Label
    Friend WithEvents btn_font As Button
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents CheckBox_TischNummerTransparent As CheckBox
    Friend WithEvents Button_ButtonFarbeAendern As Button
    Friend WithEvents Button_Vorschau As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents btn_ColorStandard As Button
    Friend WithEvents btn_Color5 As Button
    Friend WithEvents btn_Color4 As Button
    Friend WithEvents btn_Color3 As Button
    Friend WithEvents btn_Color2 As Button
    Friend WithEvents btn_Color1 As Button
    Friend WithEvents btn_color6 As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents HintergrundfarbeToolStripMenuItem As ToolStripMenuItem
End Class
