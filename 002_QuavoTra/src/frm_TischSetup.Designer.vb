<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TischSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TischSetup))
        Me.btn_verlassen = New System.Windows.Forms.Button()
        Me.btn_KundennummerHinzu = New System.Windows.Forms.Button()
        Me.lbl_Kunu = New System.Windows.Forms.Label()
        Me.TextBox_Kundennummer = New System.Windows.Forms.TextBox()
        Me.CheckBox_Stammgast = New System.Windows.Forms.CheckBox()
        Me.btn_IstKeinStammgast = New System.Windows.Forms.Button()
        Me.btn_IstStammgast = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_Prefix = New System.Windows.Forms.TextBox()
        Me.btn_TischeSetPfefix = New System.Windows.Forms.Button()
        Me.btn_TischnamenLoeschen = New System.Windows.Forms.Button()
        Me.btn_TischeInAktiv = New System.Windows.Forms.Button()
        Me.btn_TischeAktiv = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_LetzterTisch = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_ErsterTisch = New System.Windows.Forms.TextBox()
        Me.CheckBox_TischAktiv = New System.Windows.Forms.CheckBox()
        Me.btn_SpeichernNaechsterTisch = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Tischnummer = New System.Windows.Forms.TextBox()
        Me.TextBox_NameBildschirm = New System.Windows.Forms.TextBox()
        Me.listview_tische = New System.Windows.Forms.ListView()
        Me.ContextMenuTischliste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox_left = New System.Windows.Forms.PictureBox()
        Me.PictureBox_right = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ContextMenuTischliste.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_left, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_right, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_verlassen
        '
        Me.btn_verlassen.BackColor = System.Drawing.Color.White
        Me.btn_verlassen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_verlassen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_verlassen.Location = New System.Drawing.Point(772, 680)
        Me.btn_verlassen.Name = "btn_verlassen"
        Me.btn_verlassen.Size = New System.Drawing.Size(219, 35)
        Me.btn_verlassen.TabIndex = 28
        Me.btn_verlassen.Text = "speichern und verlassen"
        Me.btn_verlassen.UseVisualStyleBackColor = False
        '
        'btn_KundennummerHinzu
        '
        Me.btn_KundennummerHinzu.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_KundennummerHinzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_KundennummerHinzu.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_KundennummerHinzu.ForeColor = System.Drawing.Color.White
        Me.btn_KundennummerHinzu.Location = New System.Drawing.Point(841, 167)
        Me.btn_KundennummerHinzu.Name = "btn_KundennummerHinzu"
        Me.btn_KundennummerHinzu.Size = New System.Drawing.Size(150, 24)
        Me.btn_KundennummerHinzu.TabIndex = 69
        Me.btn_KundennummerHinzu.Text = "hinzufügen ..."
        Me.btn_KundennummerHinzu.UseVisualStyleBackColor = False
        '
        'lbl_Kunu
        '
        Me.lbl_Kunu.AutoSize = True
        Me.lbl_Kunu.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Kunu.Location = New System.Drawing.Point(528, 170)
        Me.lbl_Kunu.Name = "lbl_Kunu"
        Me.lbl_Kunu.Size = New System.Drawing.Size(111, 19)
        Me.lbl_Kunu.TabIndex = 68
        Me.lbl_Kunu.Text = "Kundennummer:"
        '
        'TextBox_Kundennummer
        '
        Me.TextBox_Kundennummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Kundennummer.Location = New System.Drawing.Point(687, 167)
        Me.TextBox_Kundennummer.Name = "TextBox_Kundennummer"
        Me.TextBox_Kundennummer.Size = New System.Drawing.Size(148, 24)
        Me.TextBox_Kundennummer.TabIndex = 67
        '
        'CheckBox_Stammgast
        '
        Me.CheckBox_Stammgast.AutoSize = True
        Me.CheckBox_Stammgast.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Stammgast.Location = New System.Drawing.Point(532, 227)
        Me.CheckBox_Stammgast.Name = "CheckBox_Stammgast"
        Me.CheckBox_Stammgast.Size = New System.Drawing.Size(139, 23)
        Me.CheckBox_Stammgast.TabIndex = 64
        Me.CheckBox_Stammgast.Text = "Ist ein Stammgast"
        Me.CheckBox_Stammgast.UseVisualStyleBackColor = True
        '
        'btn_IstKeinStammgast
        '
        Me.btn_IstKeinStammgast.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_IstKeinStammgast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_IstKeinStammgast.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_IstKeinStammgast.ForeColor = System.Drawing.Color.White
        Me.btn_IstKeinStammgast.Location = New System.Drawing.Point(841, 455)
        Me.btn_IstKeinStammgast.Name = "btn_IstKeinStammgast"
        Me.btn_IstKeinStammgast.Size = New System.Drawing.Size(150, 35)
        Me.btn_IstKeinStammgast.TabIndex = 64
        Me.btn_IstKeinStammgast.Text = "kein Stammgast"
        Me.btn_IstKeinStammgast.UseVisualStyleBackColor = False
        '
        'btn_IstStammgast
        '
        Me.btn_IstStammgast.BackColor = System.Drawing.Color.White
        Me.btn_IstStammgast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_IstStammgast.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_IstStammgast.Location = New System.Drawing.Point(687, 455)
        Me.btn_IstStammgast.Name = "btn_IstStammgast"
        Me.btn_IstStammgast.Size = New System.Drawing.Size(150, 35)
        Me.btn_IstStammgast.TabIndex = 63
        Me.btn_IstStammgast.Text = "ist Stammgast"
        Me.btn_IstStammgast.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(528, 487)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 19)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "Prefix:"
        '
        'TextBox_Prefix
        '
        Me.TextBox_Prefix.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Prefix.Location = New System.Drawing.Point(601, 484)
        Me.TextBox_Prefix.Name = "TextBox_Prefix"
        Me.TextBox_Prefix.Size = New System.Drawing.Size(51, 24)
        Me.TextBox_Prefix.TabIndex = 61
        Me.TextBox_Prefix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_TischeSetPfefix
        '
        Me.btn_TischeSetPfefix.BackColor = System.Drawing.Color.White
        Me.btn_TischeSetPfefix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischeSetPfefix.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischeSetPfefix.Location = New System.Drawing.Point(687, 497)
        Me.btn_TischeSetPfefix.Name = "btn_TischeSetPfefix"
        Me.btn_TischeSetPfefix.Size = New System.Drawing.Size(150, 35)
        Me.btn_TischeSetPfefix.TabIndex = 60
        Me.btn_TischeSetPfefix.Text = "Namen setzen"
        Me.btn_TischeSetPfefix.UseVisualStyleBackColor = False
        '
        'btn_TischnamenLoeschen
        '
        Me.btn_TischnamenLoeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_TischnamenLoeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischnamenLoeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischnamenLoeschen.ForeColor = System.Drawing.Color.White
        Me.btn_TischnamenLoeschen.Location = New System.Drawing.Point(841, 497)
        Me.btn_TischnamenLoeschen.Name = "btn_TischnamenLoeschen"
        Me.btn_TischnamenLoeschen.Size = New System.Drawing.Size(150, 35)
        Me.btn_TischnamenLoeschen.TabIndex = 59
        Me.btn_TischnamenLoeschen.Text = "Namen löschen"
        Me.btn_TischnamenLoeschen.UseVisualStyleBackColor = False
        '
        'btn_TischeInAktiv
        '
        Me.btn_TischeInAktiv.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_TischeInAktiv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischeInAktiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischeInAktiv.ForeColor = System.Drawing.Color.White
        Me.btn_TischeInAktiv.Location = New System.Drawing.Point(841, 414)
        Me.btn_TischeInAktiv.Name = "btn_TischeInAktiv"
        Me.btn_TischeInAktiv.Size = New System.Drawing.Size(150, 35)
        Me.btn_TischeInAktiv.TabIndex = 57
        Me.btn_TischeInAktiv.Text = " inaktiv"
        Me.btn_TischeInAktiv.UseVisualStyleBackColor = False
        '
        'btn_TischeAktiv
        '
        Me.btn_TischeAktiv.BackColor = System.Drawing.Color.White
        Me.btn_TischeAktiv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischeAktiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischeAktiv.Location = New System.Drawing.Point(687, 414)
        Me.btn_TischeAktiv.Name = "btn_TischeAktiv"
        Me.btn_TischeAktiv.Size = New System.Drawing.Size(150, 35)
        Me.btn_TischeAktiv.TabIndex = 52
        Me.btn_TischeAktiv.Text = "aktiv"
        Me.btn_TischeAktiv.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(528, 440)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 19)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "bis Tisch"
        '
        'TextBox_LetzterTisch
        '
        Me.TextBox_LetzterTisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_LetzterTisch.Location = New System.Drawing.Point(601, 437)
        Me.TextBox_LetzterTisch.Name = "TextBox_LetzterTisch"
        Me.TextBox_LetzterTisch.Size = New System.Drawing.Size(51, 24)
        Me.TextBox_LetzterTisch.TabIndex = 50
        Me.TextBox_LetzterTisch.Text = "2"
        Me.TextBox_LetzterTisch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(528, 414)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 19)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "von Tisch"
        '
        'TextBox_ErsterTisch
        '
        Me.TextBox_ErsterTisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_ErsterTisch.Location = New System.Drawing.Point(601, 411)
        Me.TextBox_ErsterTisch.Name = "TextBox_ErsterTisch"
        Me.TextBox_ErsterTisch.Size = New System.Drawing.Size(51, 24)
        Me.TextBox_ErsterTisch.TabIndex = 48
        Me.TextBox_ErsterTisch.Text = "1"
        Me.TextBox_ErsterTisch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox_TischAktiv
        '
        Me.CheckBox_TischAktiv.AutoSize = True
        Me.CheckBox_TischAktiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_TischAktiv.Location = New System.Drawing.Point(532, 198)
        Me.CheckBox_TischAktiv.Name = "CheckBox_TischAktiv"
        Me.CheckBox_TischAktiv.Size = New System.Drawing.Size(110, 23)
        Me.CheckBox_TischAktiv.TabIndex = 61
        Me.CheckBox_TischAktiv.Text = "Tisch ist aktiv"
        Me.CheckBox_TischAktiv.UseVisualStyleBackColor = True
        '
        'btn_SpeichernNaechsterTisch
        '
        Me.btn_SpeichernNaechsterTisch.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_SpeichernNaechsterTisch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SpeichernNaechsterTisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_SpeichernNaechsterTisch.Image = My.Resources.Resources.floppyicon16
        Me.btn_SpeichernNaechsterTisch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_SpeichernNaechsterTisch.Location = New System.Drawing.Point(527, 269)
        Me.btn_SpeichernNaechsterTisch.Name = "btn_SpeichernNaechsterTisch"
        Me.btn_SpeichernNaechsterTisch.Size = New System.Drawing.Size(460, 35)
        Me.btn_SpeichernNaechsterTisch.TabIndex = 60
        Me.btn_SpeichernNaechsterTisch.Text = " Tischinfos speichern"
        Me.btn_SpeichernNaechsterTisch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_SpeichernNaechsterTisch.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(528, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 19)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Tischname:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(527, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 19)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Nummer:"
        '
        'TextBox_Tischnummer
        '
        Me.TextBox_Tischnummer.Enabled = False
        Me.TextBox_Tischnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Tischnummer.Location = New System.Drawing.Point(718, 55)
        Me.TextBox_Tischnummer.Name = "TextBox_Tischnummer"
        Me.TextBox_Tischnummer.Size = New System.Drawing.Size(48, 24)
        Me.TextBox_Tischnummer.TabIndex = 50
        '
        'TextBox_NameBildschirm
        '
        Me.TextBox_NameBildschirm.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_NameBildschirm.Location = New System.Drawing.Point(687, 82)
        Me.TextBox_NameBildschirm.Name = "TextBox_NameBildschirm"
        Me.TextBox_NameBildschirm.Size = New System.Drawing.Size(304, 24)
        Me.TextBox_NameBildschirm.TabIndex = 51
        '
        'listview_tische
        '
        Me.listview_tische.ContextMenuStrip = Me.ContextMenuTischliste
        Me.listview_tische.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.listview_tische.FullRowSelect = True
        Me.listview_tische.GridLines = True
        Me.listview_tische.HideSelection = False
        Me.listview_tische.Location = New System.Drawing.Point(12, 13)
        Me.listview_tische.Name = "listview_tische"
        Me.listview_tische.Size = New System.Drawing.Size(509, 662)
        Me.listview_tische.TabIndex = 17
        Me.listview_tische.UseCompatibleStateImageBehavior = False
        Me.listview_tische.View = System.Windows.Forms.View.Details
        Me.listview_tische.Visible = False
        '
        'ContextMenuTischliste
        '
        Me.ContextMenuTischliste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem17})
        Me.ContextMenuTischliste.Name = "ContextMenuStripLagerListen"
        Me.ContextMenuTischliste.Size = New System.Drawing.Size(210, 48)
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
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(558, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(186, 28)
        Me.Label8.TabIndex = 182
        Me.Label8.Text = "Tisch bearbeiten"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 680)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 183
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox_left
        '
        Me.PictureBox_left.Image = My.Resources.Resources.Pfeil_links
        Me.PictureBox_left.Location = New System.Drawing.Point(687, 55)
        Me.PictureBox_left.Name = "PictureBox_left"
        Me.PictureBox_left.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_left.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_left.TabIndex = 184
        Me.PictureBox_left.TabStop = False
        '
        'PictureBox_right
        '
        Me.PictureBox_right.Image = My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_right.Location = New System.Drawing.Point(772, 55)
        Me.PictureBox_right.Name = "PictureBox_right"
        Me.PictureBox_right.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_right.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_right.TabIndex = 185
        Me.PictureBox_right.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(527, 371)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 28)
        Me.Label1.TabIndex = 186
        Me.Label1.Text = "Stapelverarbeitung"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(527, 511)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 19)
        Me.Label4.TabIndex = 187
        Me.Label4.Text = "Name = Prefix + Nr."
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.TischDunkel16
        Me.PictureBox4.Location = New System.Drawing.Point(532, 18)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(23, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 196
        Me.PictureBox4.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(683, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(308, 52)
        Me.Label9.TabIndex = 197
        Me.Label9.Text = "Wenn dieses Feld ""Zimmer"" enthält, dann wird in der Tischübersicht ein Bettsymbol " &
    "gezeigt!"
        '
        'frm_TischSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox_right)
        Me.Controls.Add(Me.PictureBox_left)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btn_KundennummerHinzu)
        Me.Controls.Add(Me.btn_verlassen)
        Me.Controls.Add(Me.lbl_Kunu)
        Me.Controls.Add(Me.TextBox_Kundennummer)
        Me.Controls.Add(Me.btn_IstKeinStammgast)
        Me.Controls.Add(Me.CheckBox_Stammgast)
        Me.Controls.Add(Me.btn_IstStammgast)
        Me.Controls.Add(Me.CheckBox_TischAktiv)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btn_SpeichernNaechsterTisch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_Prefix)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Tischnummer)
        Me.Controls.Add(Me.TextBox_NameBildschirm)
        Me.Controls.Add(Me.btn_TischeSetPfefix)
        Me.Controls.Add(Me.btn_TischnamenLoeschen)
        Me.Controls.Add(Me.listview_tische)
        Me.Controls.Add(Me.btn_TischeAktiv)
        Me.Controls.Add(Me.btn_TischeInAktiv)
        Me.Controls.Add(Me.TextBox_ErsterTisch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_LetzterTisch)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_TischSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Tische konfigurieren"
        Me.ContextMenuTischliste.ResumeLayout(False)
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_left, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_right, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_verlassen As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_Tischnummer As TextBox
    Friend WithEvents TextBox_NameBildschirm As TextBox
    Friend WithEvents btn_SpeichernNaechsterTisch As Button
    Friend WithEvents CheckBox_TischAktiv As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox_Prefix As TextBox
    Friend WithEvents btn_TischeSetPfefix As Button
    Friend WithEvents btn_TischnamenLoeschen As Button
    Friend WithEvents btn_TischeInAktiv As Button
    Friend WithEvents btn_TischeAktiv As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox_LetzterTisch As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_ErsterTisch As TextBox
    Friend WithEvents CheckBox_Stammgast As CheckBox
    Friend WithEvents btn_IstKeinStammgast As Button
    Friend WithEvents btn_IstStammgast As Button
    Friend WithEvents listview_tische As ListView
    Friend WithEvents btn_KundennummerHinzu As Button
    Friend WithEvents lbl_Kunu As Label
    Friend WithEvents TextBox_Kundennummer As TextBox
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ContextMenuTischliste As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem16 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As ToolStripMenuItem
    Friend WithEvents Label8 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox_left As PictureBox
    Friend WithEvents PictureBox_right As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Label9 As Label
End Class
