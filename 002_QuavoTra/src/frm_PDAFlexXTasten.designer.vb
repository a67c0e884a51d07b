<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PDAFlexXTasten
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PDAFlexXTasten))
        Me.btn_ebene4 = New System.Windows.Forms.Button()
        Me.btn_Stammgast = New System.Windows.Forms.Button()
        Me.btn_ebene1 = New System.Windows.Forms.Button()
        Me.btn_Tischnamen = New System.Windows.Forms.Button()
        Me.btn_eigeneTische = New System.Windows.Forms.Button()
        Me.btn_ebene3 = New System.Windows.Forms.Button()
        Me.btn_ebene2 = New System.Windows.Forms.Button()
        Me.btn_verlassen = New System.Windows.Forms.Button()
        Me.btn_Tischnummern = New System.Windows.Forms.Button()
        Me.Panel_menue = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel_Vorschau = New System.Windows.Forms.Panel()
        Me.Panel_PDATouchTasten = New System.Windows.Forms.Panel()
        Me.Button_Aenderungen = New System.Windows.Forms.Button()
        Me.btn18 = New System.Windows.Forms.Button()
        Me.button_SchnellEbene4 = New System.Windows.Forms.Button()
        Me.btn17 = New System.Windows.Forms.Button()
        Me.button_xX = New System.Windows.Forms.Button()
        Me.button_Gebuchtes = New System.Windows.Forms.Button()
        Me.btn16 = New System.Windows.Forms.Button()
        Me.btn15 = New System.Windows.Forms.Button()
        Me.btn14 = New System.Windows.Forms.Button()
        Me.btn13 = New System.Windows.Forms.Button()
        Me.btn12 = New System.Windows.Forms.Button()
        Me.btn11 = New System.Windows.Forms.Button()
        Me.btn10 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.Panel_PDATitelHintergrund = New System.Windows.Forms.Panel()
        Me.lbl_ebene = New System.Windows.Forms.Label()
        Me.btn_menue = New System.Windows.Forms.Button()
        Me.lbl_Titel = New System.Windows.Forms.Label()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.Panel_Farben = New System.Windows.Forms.Panel()
        Me.Farbpanel10 = New System.Windows.Forms.Panel()
        Me.Farbpanel12 = New System.Windows.Forms.Panel()
        Me.Farbpanel11 = New System.Windows.Forms.Panel()
        Me.Farbpanel9 = New System.Windows.Forms.Panel()
        Me.Farbpanel8 = New System.Windows.Forms.Panel()
        Me.Farbpanel7 = New System.Windows.Forms.Panel()
        Me.Farbpanel4 = New System.Windows.Forms.Panel()
        Me.Farbpanel6 = New System.Windows.Forms.Panel()
        Me.Farbpanel5 = New System.Windows.Forms.Panel()
        Me.Farbpanel3 = New System.Windows.Forms.Panel()
        Me.Farbpanel2 = New System.Windows.Forms.Panel()
        Me.Farbpanel1 = New System.Windows.Forms.Panel()
        Me.btn_Tastenfarbe = New System.Windows.Forms.Button()
        Me.TextBox_Artikelnummer = New System.Windows.Forms.TextBox()
        Me.ComboBox_Funktionsauswahl = New System.Windows.Forms.ComboBox()
        Me.TextBox_menge = New System.Windows.Forms.TextBox()
        Me.lbl_menge = New System.Windows.Forms.Label()
        Me.ComboBox_Sprungebene = New System.Windows.Forms.ComboBox()
        Me.lbl_sprungebene = New System.Windows.Forms.Label()
        Me.CheckBox_DoppeltGrosseTasten = New System.Windows.Forms.CheckBox()
        Me.CheckBox_nurManager = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox_Tastenart = New System.Windows.Forms.ComboBox()
        Me.ComboBox_ArtikelAuswahl = New System.Windows.Forms.ComboBox()
        Me.lbl_beschriftung = New System.Windows.Forms.Label()
        Me.TextBox_Beschriftung = New System.Windows.Forms.TextBox()
        Me.lbl_artikel = New System.Windows.Forms.Label()
        Me.ComboBox_Ebenenauswahl = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_EbenenName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_LinkTaste = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.btn_LinkTasteSpeichern = New System.Windows.Forms.Button()
        Me.CheckBox_PDAMehrTastenOpfern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PDATastenOpfern = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Ebenenauswahl_Teil = New System.Windows.Forms.ComboBox()
        Me.Label_EbeneTeilabrechnung = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox_PDAFertig = New System.Windows.Forms.CheckBox()
        Me.Panel_Hybrid = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_automatischbefuellen = New System.Windows.Forms.Button()
        Me.btn_ebeneloeschen = New System.Windows.Forms.Button()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_DeviceType = New System.Windows.Forms.Label()
        Me.Panel_ColorSmart = New System.Windows.Forms.Panel()
        Me.Panel_SC_Black = New System.Windows.Forms.Panel()
        Me.Panel_SC_White = New System.Windows.Forms.Panel()
        Me.Panel_SC_Background = New System.Windows.Forms.Panel()
        Me.Panel_SC_Gray = New System.Windows.Forms.Panel()
        Me.Panel_SC_Gold = New System.Windows.Forms.Panel()
        Me.Panel_SC_Blue = New System.Windows.Forms.Panel()
        Me.Panel_SC_Orangered = New System.Windows.Forms.Panel()
        Me.Panel_SC_Yellowgreen = New System.Windows.Forms.Panel()
        Me.Panel_menue.SuspendLayout()
        Me.Panel_Vorschau.SuspendLayout()
        Me.Panel_PDATouchTasten.SuspendLayout()
        Me.Panel_PDATitelHintergrund.SuspendLayout()
        Me.Panel_Farben.SuspendLayout()
        Me.Panel_Hybrid.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ColorSmart.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_ebene4
        '
        Me.btn_ebene4.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_ebene4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ebene4.Location = New System.Drawing.Point(136, 117)
        Me.btn_ebene4.Name = "btn_ebene4"
        Me.btn_ebene4.Size = New System.Drawing.Size(131, 35)
        Me.btn_ebene4.TabIndex = 57
        Me.btn_ebene4.Tag = "4"
        Me.btn_ebene4.Text = "Ebene 4"
        Me.btn_ebene4.UseVisualStyleBackColor = False
        '
        'btn_Stammgast
        '
        Me.btn_Stammgast.BackColor = System.Drawing.Color.Yellow
        Me.btn_Stammgast.Enabled = False
        Me.btn_Stammgast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Stammgast.Location = New System.Drawing.Point(3, 79)
        Me.btn_Stammgast.Name = "btn_Stammgast"
        Me.btn_Stammgast.Size = New System.Drawing.Size(131, 35)
        Me.btn_Stammgast.TabIndex = 56
        Me.btn_Stammgast.Tag = ""
        Me.btn_Stammgast.Text = "Artikelinformation"
        Me.btn_Stammgast.UseVisualStyleBackColor = False
        '
        'btn_ebene1
        '
        Me.btn_ebene1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_ebene1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ebene1.Location = New System.Drawing.Point(136, 3)
        Me.btn_ebene1.Name = "btn_ebene1"
        Me.btn_ebene1.Size = New System.Drawing.Size(131, 35)
        Me.btn_ebene1.TabIndex = 55
        Me.btn_ebene1.Tag = "1"
        Me.btn_ebene1.Text = "Ebene 1"
        Me.btn_ebene1.UseVisualStyleBackColor = False
        '
        'btn_Tischnamen
        '
        Me.btn_Tischnamen.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Tischnamen.Enabled = False
        Me.btn_Tischnamen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Tischnamen.Location = New System.Drawing.Point(3, 41)
        Me.btn_Tischnamen.Name = "btn_Tischnamen"
        Me.btn_Tischnamen.Size = New System.Drawing.Size(131, 35)
        Me.btn_Tischnamen.TabIndex = 54
        Me.btn_Tischnamen.Tag = ""
        Me.btn_Tischnamen.Text = "Artikelliste"
        Me.btn_Tischnamen.UseVisualStyleBackColor = False
        '
        'btn_eigeneTische
        '
        Me.btn_eigeneTische.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_eigeneTische.Enabled = False
        Me.btn_eigeneTische.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_eigeneTische.Location = New System.Drawing.Point(3, 155)
        Me.btn_eigeneTische.Name = "btn_eigeneTische"
        Me.btn_eigeneTische.Size = New System.Drawing.Size(131, 35)
        Me.btn_eigeneTische.TabIndex = 53
        Me.btn_eigeneTische.Tag = ""
        Me.btn_eigeneTische.Text = "Fertig"
        Me.btn_eigeneTische.UseVisualStyleBackColor = False
        '
        'btn_ebene3
        '
        Me.btn_ebene3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_ebene3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ebene3.Location = New System.Drawing.Point(136, 79)
        Me.btn_ebene3.Name = "btn_ebene3"
        Me.btn_ebene3.Size = New System.Drawing.Size(131, 35)
        Me.btn_ebene3.TabIndex = 52
        Me.btn_ebene3.Tag = "3"
        Me.btn_ebene3.Text = "Ebene 3"
        Me.btn_ebene3.UseVisualStyleBackColor = False
        '
        'btn_ebene2
        '
        Me.btn_ebene2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_ebene2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ebene2.Location = New System.Drawing.Point(136, 41)
        Me.btn_ebene2.Name = "btn_ebene2"
        Me.btn_ebene2.Size = New System.Drawing.Size(131, 35)
        Me.btn_ebene2.TabIndex = 50
        Me.btn_ebene2.Tag = "2"
        Me.btn_ebene2.Text = "Ebene 2"
        Me.btn_ebene2.UseVisualStyleBackColor = False
        '
        'btn_verlassen
        '
        Me.btn_verlassen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_verlassen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_verlassen.ForeColor = System.Drawing.Color.White
        Me.btn_verlassen.Location = New System.Drawing.Point(136, 155)
        Me.btn_verlassen.Name = "btn_verlassen"
        Me.btn_verlassen.Size = New System.Drawing.Size(131, 35)
        Me.btn_verlassen.TabIndex = 48
        Me.btn_verlassen.Tag = ""
        Me.btn_verlassen.Text = "abbrechen"
        Me.btn_verlassen.UseVisualStyleBackColor = False
        '
        'btn_Tischnummern
        '
        Me.btn_Tischnummern.BackColor = System.Drawing.Color.White
        Me.btn_Tischnummern.Enabled = False
        Me.btn_Tischnummern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Tischnummern.Location = New System.Drawing.Point(3, 3)
        Me.btn_Tischnummern.Name = "btn_Tischnummern"
        Me.btn_Tischnummern.Size = New System.Drawing.Size(131, 35)
        Me.btn_Tischnummern.TabIndex = 46
        Me.btn_Tischnummern.Tag = ""
        Me.btn_Tischnummern.Text = "xX"
        Me.btn_Tischnummern.UseVisualStyleBackColor = False
        '
        'Panel_menue
        '
        Me.Panel_menue.BackColor = System.Drawing.Color.White
        Me.Panel_menue.Controls.Add(Me.Button2)
        Me.Panel_menue.Controls.Add(Me.btn_ebene4)
        Me.Panel_menue.Controls.Add(Me.btn_Stammgast)
        Me.Panel_menue.Controls.Add(Me.btn_ebene1)
        Me.Panel_menue.Controls.Add(Me.btn_Tischnamen)
        Me.Panel_menue.Controls.Add(Me.btn_eigeneTische)
        Me.Panel_menue.Controls.Add(Me.btn_ebene3)
        Me.Panel_menue.Controls.Add(Me.btn_ebene2)
        Me.Panel_menue.Controls.Add(Me.btn_verlassen)
        Me.Panel_menue.Controls.Add(Me.btn_Tischnummern)
        Me.Panel_menue.Location = New System.Drawing.Point(1140, 184)
        Me.Panel_menue.Name = "Panel_menue"
        Me.Panel_menue.Size = New System.Drawing.Size(270, 195)
        Me.Panel_menue.TabIndex = 108
        Me.Panel_menue.Tag = ""
        Me.Panel_menue.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.Enabled = False
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(3, 117)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(131, 35)
        Me.Button2.TabIndex = 58
        Me.Button2.Tag = ""
        Me.Button2.Text = "Sitzplatz"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel_Vorschau
        '
        Me.Panel_Vorschau.BackColor = System.Drawing.Color.Black
        Me.Panel_Vorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Vorschau.Controls.Add(Me.Panel_PDATouchTasten)
        Me.Panel_Vorschau.Controls.Add(Me.Panel_PDATitelHintergrund)
        Me.Panel_Vorschau.Location = New System.Drawing.Point(63, 70)
        Me.Panel_Vorschau.Name = "Panel_Vorschau"
        Me.Panel_Vorschau.Size = New System.Drawing.Size(274, 480)
        Me.Panel_Vorschau.TabIndex = 107
        '
        'Panel_PDATouchTasten
        '
        Me.Panel_PDATouchTasten.BackColor = System.Drawing.Color.Black
        Me.Panel_PDATouchTasten.Controls.Add(Me.Button_Aenderungen)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn18)
        Me.Panel_PDATouchTasten.Controls.Add(Me.button_SchnellEbene4)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn17)
        Me.Panel_PDATouchTasten.Controls.Add(Me.button_xX)
        Me.Panel_PDATouchTasten.Controls.Add(Me.button_Gebuchtes)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn16)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn15)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn14)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn13)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn12)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn11)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn10)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn9)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn8)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn7)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn6)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn5)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn4)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn3)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn2)
        Me.Panel_PDATouchTasten.Controls.Add(Me.btn1)
        Me.Panel_PDATouchTasten.Location = New System.Drawing.Point(0, 43)
        Me.Panel_PDATouchTasten.Name = "Panel_PDATouchTasten"
        Me.Panel_PDATouchTasten.Size = New System.Drawing.Size(272, 434)
        Me.Panel_PDATouchTasten.TabIndex = 97
        '
        'Button_Aenderungen
        '
        Me.Button_Aenderungen.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Button_Aenderungen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Aenderungen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Aenderungen.Location = New System.Drawing.Point(136, 387)
        Me.Button_Aenderungen.Name = "Button_Aenderungen"
        Me.Button_Aenderungen.Size = New System.Drawing.Size(76, 47)
        Me.Button_Aenderungen.TabIndex = 122
        Me.Button_Aenderungen.Tag = ""
        Me.Button_Aenderungen.Text = "Änderung"
        Me.Button_Aenderungen.UseVisualStyleBackColor = False
        '
        'btn18
        '
        Me.btn18.BackColor = System.Drawing.Color.White
        Me.btn18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn18.Location = New System.Drawing.Point(136, 344)
        Me.btn18.Name = "btn18"
        Me.btn18.Size = New System.Drawing.Size(136, 44)
        Me.btn18.TabIndex = 64
        Me.btn18.Tag = "18"
        Me.btn18.Text = "xX"
        Me.btn18.UseVisualStyleBackColor = False
        '
        'button_SchnellEbene4
        '
        Me.button_SchnellEbene4.BackColor = System.Drawing.Color.GreenYellow
        Me.button_SchnellEbene4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button_SchnellEbene4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button_SchnellEbene4.Location = New System.Drawing.Point(69, 387)
        Me.button_SchnellEbene4.Name = "button_SchnellEbene4"
        Me.button_SchnellEbene4.Size = New System.Drawing.Size(68, 47)
        Me.button_SchnellEbene4.TabIndex = 121
        Me.button_SchnellEbene4.Tag = ""
        Me.button_SchnellEbene4.Text = "Ebene n/a"
        Me.button_SchnellEbene4.UseVisualStyleBackColor = False
        '
        'btn17
        '
        Me.btn17.BackColor = System.Drawing.Color.White
        Me.btn17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn17.Location = New System.Drawing.Point(0, 344)
        Me.btn17.Name = "btn17"
        Me.btn17.Size = New System.Drawing.Size(137, 44)
        Me.btn17.TabIndex = 63
        Me.btn17.Tag = "17"
        Me.btn17.Text = "xX"
        Me.btn17.UseVisualStyleBackColor = False
        '
        'button_xX
        '
        Me.button_xX.BackColor = System.Drawing.Color.White
        Me.button_xX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button_xX.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button_xX.Location = New System.Drawing.Point(211, 387)
        Me.button_xX.Name = "button_xX"
        Me.button_xX.Size = New System.Drawing.Size(61, 47)
        Me.button_xX.TabIndex = 120
        Me.button_xX.Tag = ""
        Me.button_xX.Text = "xX"
        Me.button_xX.UseVisualStyleBackColor = False
        '
        'button_Gebuchtes
        '
        Me.button_Gebuchtes.BackColor = System.Drawing.Color.Yellow
        Me.button_Gebuchtes.Enabled = False
        Me.button_Gebuchtes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button_Gebuchtes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button_Gebuchtes.Location = New System.Drawing.Point(0, 387)
        Me.button_Gebuchtes.Name = "button_Gebuchtes"
        Me.button_Gebuchtes.Size = New System.Drawing.Size(70, 47)
        Me.button_Gebuchtes.TabIndex = 119
        Me.button_Gebuchtes.Tag = ""
        Me.button_Gebuchtes.Text = "Gebuchte Artikel"
        Me.button_Gebuchtes.UseVisualStyleBackColor = False
        '
        'btn16
        '
        Me.btn16.BackColor = System.Drawing.Color.White
        Me.btn16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn16.Location = New System.Drawing.Point(136, 301)
        Me.btn16.Name = "btn16"
        Me.btn16.Size = New System.Drawing.Size(136, 44)
        Me.btn16.TabIndex = 62
        Me.btn16.Tag = "16"
        Me.btn16.Text = "xX"
        Me.btn16.UseVisualStyleBackColor = False
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.White
        Me.btn15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn15.Location = New System.Drawing.Point(0, 301)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(137, 44)
        Me.btn15.TabIndex = 61
        Me.btn15.Tag = "15"
        Me.btn15.Text = "xX"
        Me.btn15.UseVisualStyleBackColor = False
        '
        'btn14
        '
        Me.btn14.BackColor = System.Drawing.Color.White
        Me.btn14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn14.Location = New System.Drawing.Point(136, 258)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(136, 44)
        Me.btn14.TabIndex = 60
        Me.btn14.Tag = "14"
        Me.btn14.Text = "xX"
        Me.btn14.UseVisualStyleBackColor = False
        '
        'btn13
        '
        Me.btn13.BackColor = System.Drawing.Color.White
        Me.btn13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn13.Location = New System.Drawing.Point(0, 258)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(137, 44)
        Me.btn13.TabIndex = 59
        Me.btn13.Tag = "13"
        Me.btn13.Text = "xX"
        Me.btn13.UseVisualStyleBackColor = False
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.Color.White
        Me.btn12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn12.Location = New System.Drawing.Point(136, 215)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(136, 44)
        Me.btn12.TabIndex = 58
        Me.btn12.Tag = "12"
        Me.btn12.Text = "xX"
        Me.btn12.UseVisualStyleBackColor = False
        '
        'btn11
        '
        Me.btn11.BackColor = System.Drawing.Color.White
        Me.btn11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn11.Location = New System.Drawing.Point(0, 215)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(137, 44)
        Me.btn11.TabIndex = 57
        Me.btn11.Tag = "11"
        Me.btn11.Text = "xX"
        Me.btn11.UseVisualStyleBackColor = False
        '
        'btn10
        '
        Me.btn10.BackColor = System.Drawing.Color.White
        Me.btn10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn10.Location = New System.Drawing.Point(136, 172)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(136, 44)
        Me.btn10.TabIndex = 56
        Me.btn10.Tag = "10"
        Me.btn10.Text = "xX"
        Me.btn10.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.White
        Me.btn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn9.Location = New System.Drawing.Point(0, 172)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(137, 44)
        Me.btn9.TabIndex = 55
        Me.btn9.Tag = "9"
        Me.btn9.Text = "xX"
        Me.btn9.UseVisualStyleBackColor = False
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.White
        Me.btn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn8.Location = New System.Drawing.Point(136, 129)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(136, 44)
        Me.btn8.TabIndex = 54
        Me.btn8.Tag = "8"
        Me.btn8.Text = "xX"
        Me.btn8.UseVisualStyleBackColor = False
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.White
        Me.btn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn7.Location = New System.Drawing.Point(0, 129)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(137, 44)
        Me.btn7.TabIndex = 53
        Me.btn7.Tag = "7"
        Me.btn7.Text = "xX"
        Me.btn7.UseVisualStyleBackColor = False
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.White
        Me.btn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn6.Location = New System.Drawing.Point(136, 86)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(136, 44)
        Me.btn6.TabIndex = 52
        Me.btn6.Tag = "6"
        Me.btn6.Text = "xX"
        Me.btn6.UseVisualStyleBackColor = False
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.White
        Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn5.Location = New System.Drawing.Point(0, 86)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(137, 44)
        Me.btn5.TabIndex = 51
        Me.btn5.Tag = "5"
        Me.btn5.Text = "xX"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.White
        Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn4.Location = New System.Drawing.Point(136, 43)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(136, 44)
        Me.btn4.TabIndex = 50
        Me.btn4.Tag = "4"
        Me.btn4.Text = "xX"
        Me.btn4.UseVisualStyleBackColor = False
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.White
        Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3.Location = New System.Drawing.Point(0, 43)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(137, 44)
        Me.btn3.TabIndex = 49
        Me.btn3.Tag = "3"
        Me.btn3.Text = "xX"
        Me.btn3.UseVisualStyleBackColor = False
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.White
        Me.btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn2.Location = New System.Drawing.Point(136, 0)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(136, 44)
        Me.btn2.TabIndex = 48
        Me.btn2.Tag = "2"
        Me.btn2.Text = "xX"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.White
        Me.btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn1.Location = New System.Drawing.Point(0, 0)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(137, 44)
        Me.btn1.TabIndex = 47
        Me.btn1.Tag = "1"
        Me.btn1.Text = "xX"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'Panel_PDATitelHintergrund
        '
        Me.Panel_PDATitelHintergrund.BackColor = System.Drawing.Color.White
        Me.Panel_PDATitelHintergrund.Controls.Add(Me.lbl_ebene)
        Me.Panel_PDATitelHintergrund.Controls.Add(Me.btn_menue)
        Me.Panel_PDATitelHintergrund.Controls.Add(Me.lbl_Titel)
        Me.Panel_PDATitelHintergrund.Location = New System.Drawing.Point(0, 0)
        Me.Panel_PDATitelHintergrund.Name = "Panel_PDATitelHintergrund"
        Me.Panel_PDATitelHintergrund.Size = New System.Drawing.Size(272, 42)
        Me.Panel_PDATitelHintergrund.TabIndex = 96
        '
        'lbl_ebene
        '
        Me.lbl_ebene.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ebene.ForeColor = System.Drawing.Color.Gray
        Me.lbl_ebene.Location = New System.Drawing.Point(172, 15)
        Me.lbl_ebene.Name = "lbl_ebene"
        Me.lbl_ebene.Size = New System.Drawing.Size(33, 19)
        Me.lbl_ebene.TabIndex = 60
        Me.lbl_ebene.Text = "0"
        Me.lbl_ebene.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btn_menue
        '
        Me.btn_menue.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_menue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_menue.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_menue.Location = New System.Drawing.Point(211, 0)
        Me.btn_menue.Name = "btn_menue"
        Me.btn_menue.Size = New System.Drawing.Size(61, 42)
        Me.btn_menue.TabIndex = 59
        Me.btn_menue.Text = "..."
        Me.btn_menue.UseVisualStyleBackColor = False
        '
        'lbl_Titel
        '
        Me.lbl_Titel.AutoSize = True
        Me.lbl_Titel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Titel.Location = New System.Drawing.Point(5, 5)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(149, 32)
        Me.lbl_Titel.TabIndex = 0
        Me.lbl_Titel.Text = "Frau Erika Beispiel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tisch: 1 Jägerstüberl"
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(706, 666)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(283, 35)
        Me.btn_schließen.TabIndex = 8
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'Panel_Farben
        '
        Me.Panel_Farben.BackColor = System.Drawing.Color.White
        Me.Panel_Farben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Farben.Controls.Add(Me.Farbpanel10)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel12)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel11)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel9)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel8)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel7)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel4)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel6)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel5)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel3)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel2)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel1)
        Me.Panel_Farben.Controls.Add(Me.btn_Tastenfarbe)
        Me.Panel_Farben.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Farben.Location = New System.Drawing.Point(425, 378)
        Me.Panel_Farben.Name = "Panel_Farben"
        Me.Panel_Farben.Size = New System.Drawing.Size(564, 105)
        Me.Panel_Farben.TabIndex = 98
        '
        'Farbpanel10
        '
        Me.Farbpanel10.BackColor = System.Drawing.Color.DodgerBlue
        Me.Farbpanel10.Location = New System.Drawing.Point(225, 54)
        Me.Farbpanel10.Name = "Farbpanel10"
        Me.Farbpanel10.Size = New System.Drawing.Size(70, 45)
        Me.Farbpanel10.TabIndex = 83
        '
        'Farbpanel12
        '
        Me.Farbpanel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Farbpanel12.Location = New System.Drawing.Point(375, 54)
        Me.Farbpanel12.Name = "Farbpanel12"
        Me.Farbpanel12.Size = New System.Drawing.Size(66, 45)
        Me.Farbpanel12.TabIndex = 85
        '
        'Farbpanel11
        '
        Me.Farbpanel11.BackColor = System.Drawing.Color.Gold
        Me.Farbpanel11.Location = New System.Drawing.Point(301, 54)
        Me.Farbpanel11.Name = "Farbpanel11"
        Me.Farbpanel11.Size = New System.Drawing.Size(68, 45)
        Me.Farbpanel11.TabIndex = 84
        '
        'Farbpanel9
        '
        Me.Farbpanel9.BackColor = System.Drawing.Color.Yellow
        Me.Farbpanel9.Location = New System.Drawing.Point(153, 54)
        Me.Farbpanel9.Name = "Farbpanel9"
        Me.Farbpanel9.Size = New System.Drawing.Size(66, 45)
        Me.Farbpanel9.TabIndex = 82
        '
        'Farbpanel8
        '
        Me.Farbpanel8.BackColor = System.Drawing.Color.GreenYellow
        Me.Farbpanel8.Location = New System.Drawing.Point(79, 54)
        Me.Farbpanel8.Name = "Farbpanel8"
        Me.Farbpanel8.Size = New System.Drawing.Size(68, 45)
        Me.Farbpanel8.TabIndex = 81
        '
        'Farbpanel7
        '
        Me.Farbpanel7.BackColor = System.Drawing.Color.OrangeRed
        Me.Farbpanel7.Location = New System.Drawing.Point(3, 54)
        Me.Farbpanel7.Name = "Farbpanel7"
        Me.Farbpanel7.Size = New System.Drawing.Size(70, 45)
        Me.Farbpanel7.TabIndex = 80
        '
        'Farbpanel4
        '
        Me.Farbpanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Farbpanel4.Location = New System.Drawing.Point(225, 3)
        Me.Farbpanel4.Name = "Farbpanel4"
        Me.Farbpanel4.Size = New System.Drawing.Size(70, 45)
        Me.Farbpanel4.TabIndex = 3
        '
        'Farbpanel6
        '
        Me.Farbpanel6.BackColor = System.Drawing.Color.LightGray
        Me.Farbpanel6.Location = New System.Drawing.Point(375, 3)
        Me.Farbpanel6.Name = "Farbpanel6"
        Me.Farbpanel6.Size = New System.Drawing.Size(66, 45)
        Me.Farbpanel6.TabIndex = 5
        '
        'Farbpanel5
        '
        Me.Farbpanel5.Location = New System.Drawing.Point(301, 3)
        Me.Farbpanel5.Name = "Farbpanel5"
        Me.Farbpanel5.Size = New System.Drawing.Size(68, 45)
        Me.Farbpanel5.TabIndex = 4
        '
        'Farbpanel3
        '
        Me.Farbpanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Farbpanel3.Location = New System.Drawing.Point(153, 3)
        Me.Farbpanel3.Name = "Farbpanel3"
        Me.Farbpanel3.Size = New System.Drawing.Size(66, 45)
        Me.Farbpanel3.TabIndex = 2
        '
        'Farbpanel2
        '
        Me.Farbpanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Farbpanel2.Location = New System.Drawing.Point(79, 3)
        Me.Farbpanel2.Name = "Farbpanel2"
        Me.Farbpanel2.Size = New System.Drawing.Size(68, 45)
        Me.Farbpanel2.TabIndex = 1
        '
        'Farbpanel1
        '
        Me.Farbpanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Farbpanel1.Location = New System.Drawing.Point(3, 3)
        Me.Farbpanel1.Name = "Farbpanel1"
        Me.Farbpanel1.Size = New System.Drawing.Size(70, 45)
        Me.Farbpanel1.TabIndex = 0
        '
        'btn_Tastenfarbe
        '
        Me.btn_Tastenfarbe.BackColor = System.Drawing.Color.White
        Me.btn_Tastenfarbe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Tastenfarbe.Location = New System.Drawing.Point(447, 3)
        Me.btn_Tastenfarbe.Name = "btn_Tastenfarbe"
        Me.btn_Tastenfarbe.Size = New System.Drawing.Size(112, 96)
        Me.btn_Tastenfarbe.TabIndex = 79
        Me.btn_Tastenfarbe.Text = "andere" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Farbe"
        Me.btn_Tastenfarbe.UseVisualStyleBackColor = False
        '
        'TextBox_Artikelnummer
        '
        Me.TextBox_Artikelnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Artikelnummer.Location = New System.Drawing.Point(566, 216)
        Me.TextBox_Artikelnummer.Name = "TextBox_Artikelnummer"
        Me.TextBox_Artikelnummer.Size = New System.Drawing.Size(68, 24)
        Me.TextBox_Artikelnummer.TabIndex = 96
        '
        'ComboBox_Funktionsauswahl
        '
        Me.ComboBox_Funktionsauswahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Funktionsauswahl.FormattingEnabled = True
        Me.ComboBox_Funktionsauswahl.Items.AddRange(New Object() {"Schnitzel", "Cola", "Kaffee"})
        Me.ComboBox_Funktionsauswahl.Location = New System.Drawing.Point(715, 185)
        Me.ComboBox_Funktionsauswahl.Name = "ComboBox_Funktionsauswahl"
        Me.ComboBox_Funktionsauswahl.Size = New System.Drawing.Size(274, 27)
        Me.ComboBox_Funktionsauswahl.TabIndex = 95
        '
        'TextBox_menge
        '
        Me.TextBox_menge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_menge.Location = New System.Drawing.Point(947, 245)
        Me.TextBox_menge.Name = "TextBox_menge"
        Me.TextBox_menge.Size = New System.Drawing.Size(42, 24)
        Me.TextBox_menge.TabIndex = 90
        Me.TextBox_menge.Text = "1"
        Me.TextBox_menge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_menge
        '
        Me.lbl_menge.AutoSize = True
        Me.lbl_menge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_menge.Location = New System.Drawing.Point(886, 248)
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
        Me.ComboBox_Sprungebene.Location = New System.Drawing.Point(566, 272)
        Me.ComboBox_Sprungebene.Name = "ComboBox_Sprungebene"
        Me.ComboBox_Sprungebene.Size = New System.Drawing.Size(309, 27)
        Me.ComboBox_Sprungebene.TabIndex = 88
        '
        'lbl_sprungebene
        '
        Me.lbl_sprungebene.AutoSize = True
        Me.lbl_sprungebene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_sprungebene.Location = New System.Drawing.Point(421, 279)
        Me.lbl_sprungebene.Name = "lbl_sprungebene"
        Me.lbl_sprungebene.Size = New System.Drawing.Size(70, 19)
        Me.lbl_sprungebene.TabIndex = 86
        Me.lbl_sprungebene.Text = "Zielebene:"
        '
        'CheckBox_DoppeltGrosseTasten
        '
        Me.CheckBox_DoppeltGrosseTasten.AutoSize = True
        Me.CheckBox_DoppeltGrosseTasten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_DoppeltGrosseTasten.Location = New System.Drawing.Point(566, 338)
        Me.CheckBox_DoppeltGrosseTasten.Name = "CheckBox_DoppeltGrosseTasten"
        Me.CheckBox_DoppeltGrosseTasten.Size = New System.Drawing.Size(151, 23)
        Me.CheckBox_DoppeltGrosseTasten.TabIndex = 84
        Me.CheckBox_DoppeltGrosseTasten.Text = "doppelt große Taste"
        Me.CheckBox_DoppeltGrosseTasten.UseVisualStyleBackColor = True
        '
        'CheckBox_nurManager
        '
        Me.CheckBox_nurManager.AutoSize = True
        Me.CheckBox_nurManager.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_nurManager.Location = New System.Drawing.Point(566, 310)
        Me.CheckBox_nurManager.Name = "CheckBox_nurManager"
        Me.CheckBox_nurManager.Size = New System.Drawing.Size(279, 23)
        Me.CheckBox_nurManager.TabIndex = 83
        Me.CheckBox_nurManager.Text = "nur Manager darf diese Taste verwenden"
        Me.CheckBox_nurManager.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(421, 188)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 19)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Tastenart / Funktion:"
        '
        'ComboBox_Tastenart
        '
        Me.ComboBox_Tastenart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Tastenart.FormattingEnabled = True
        Me.ComboBox_Tastenart.Items.AddRange(New Object() {"Artikeltaste", "Sprungtaste", "Funktionstaste", "Zahlart"})
        Me.ComboBox_Tastenart.Location = New System.Drawing.Point(566, 185)
        Me.ComboBox_Tastenart.Name = "ComboBox_Tastenart"
        Me.ComboBox_Tastenart.Size = New System.Drawing.Size(141, 27)
        Me.ComboBox_Tastenart.TabIndex = 81
        Me.ComboBox_Tastenart.Text = "Artikeltaste"
        '
        'ComboBox_ArtikelAuswahl
        '
        Me.ComboBox_ArtikelAuswahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_ArtikelAuswahl.FormattingEnabled = True
        Me.ComboBox_ArtikelAuswahl.Items.AddRange(New Object() {"Schnitzel", "Cola", "Kaffee"})
        Me.ComboBox_ArtikelAuswahl.Location = New System.Drawing.Point(640, 215)
        Me.ComboBox_ArtikelAuswahl.Name = "ComboBox_ArtikelAuswahl"
        Me.ComboBox_ArtikelAuswahl.Size = New System.Drawing.Size(349, 27)
        Me.ComboBox_ArtikelAuswahl.TabIndex = 75
        '
        'lbl_beschriftung
        '
        Me.lbl_beschriftung.AutoSize = True
        Me.lbl_beschriftung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_beschriftung.Location = New System.Drawing.Point(421, 248)
        Me.lbl_beschriftung.Name = "lbl_beschriftung"
        Me.lbl_beschriftung.Size = New System.Drawing.Size(130, 19)
        Me.lbl_beschriftung.TabIndex = 74
        Me.lbl_beschriftung.Text = "Tastenbeschriftung:"
        '
        'TextBox_Beschriftung
        '
        Me.TextBox_Beschriftung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Beschriftung.Location = New System.Drawing.Point(566, 245)
        Me.TextBox_Beschriftung.Name = "TextBox_Beschriftung"
        Me.TextBox_Beschriftung.Size = New System.Drawing.Size(309, 24)
        Me.TextBox_Beschriftung.TabIndex = 71
        '
        'lbl_artikel
        '
        Me.lbl_artikel.AutoSize = True
        Me.lbl_artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_artikel.Location = New System.Drawing.Point(421, 217)
        Me.lbl_artikel.Name = "lbl_artikel"
        Me.lbl_artikel.Size = New System.Drawing.Size(98, 19)
        Me.lbl_artikel.TabIndex = 74
        Me.lbl_artikel.Text = "Artikel wählen:"
        '
        'ComboBox_Ebenenauswahl
        '
        Me.ComboBox_Ebenenauswahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Ebenenauswahl.FormattingEnabled = True
        Me.ComboBox_Ebenenauswahl.Items.AddRange(New Object() {"Schnitzel", "Cola", "Kaffee"})
        Me.ComboBox_Ebenenauswahl.Location = New System.Drawing.Point(566, 63)
        Me.ComboBox_Ebenenauswahl.Name = "ComboBox_Ebenenauswahl"
        Me.ComboBox_Ebenenauswahl.Size = New System.Drawing.Size(423, 27)
        Me.ComboBox_Ebenenauswahl.TabIndex = 112
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(421, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 19)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Touchebene:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(421, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 19)
        Me.Label3.TabIndex = 114
        Me.Label3.Text = "Name:"
        '
        'TextBox_EbenenName
        '
        Me.TextBox_EbenenName.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_EbenenName.Location = New System.Drawing.Point(566, 93)
        Me.TextBox_EbenenName.Name = "TextBox_EbenenName"
        Me.TextBox_EbenenName.Size = New System.Drawing.Size(175, 24)
        Me.TextBox_EbenenName.TabIndex = 115
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(695, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 19)
        Me.Label4.TabIndex = 116
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(747, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 19)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = "Linktaste:"
        '
        'ComboBox_LinkTaste
        '
        Me.ComboBox_LinkTaste.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_LinkTaste.FormattingEnabled = True
        Me.ComboBox_LinkTaste.Items.AddRange(New Object() {"keine", "1", "2", "3", "4"})
        Me.ComboBox_LinkTaste.Location = New System.Drawing.Point(821, 93)
        Me.ComboBox_LinkTaste.Name = "ComboBox_LinkTaste"
        Me.ComboBox_LinkTaste.Size = New System.Drawing.Size(67, 27)
        Me.ComboBox_LinkTaste.TabIndex = 117
        Me.ComboBox_LinkTaste.Text = "keine"
        '
        'btn_LinkTasteSpeichern
        '
        Me.btn_LinkTasteSpeichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_LinkTasteSpeichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_LinkTasteSpeichern.Location = New System.Drawing.Point(894, 93)
        Me.btn_LinkTasteSpeichern.Name = "btn_LinkTasteSpeichern"
        Me.btn_LinkTasteSpeichern.Size = New System.Drawing.Size(95, 27)
        Me.btn_LinkTasteSpeichern.TabIndex = 119
        Me.btn_LinkTasteSpeichern.Text = "Speichern"
        Me.btn_LinkTasteSpeichern.UseVisualStyleBackColor = True
        '
        'CheckBox_PDAMehrTastenOpfern
        '
        Me.CheckBox_PDAMehrTastenOpfern.AutoSize = True
        Me.CheckBox_PDAMehrTastenOpfern.Enabled = False
        Me.CheckBox_PDAMehrTastenOpfern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_PDAMehrTastenOpfern.Location = New System.Drawing.Point(633, 570)
        Me.CheckBox_PDAMehrTastenOpfern.Name = "CheckBox_PDAMehrTastenOpfern"
        Me.CheckBox_PDAMehrTastenOpfern.Size = New System.Drawing.Size(170, 23)
        Me.CheckBox_PDAMehrTastenOpfern.TabIndex = 127
        Me.CheckBox_PDAMehrTastenOpfern.Text = "3 statt 2 Reihen Hybrid"
        Me.CheckBox_PDAMehrTastenOpfern.UseVisualStyleBackColor = True
        '
        'CheckBox_PDATastenOpfern
        '
        Me.CheckBox_PDATastenOpfern.AutoSize = True
        Me.CheckBox_PDATastenOpfern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_PDATastenOpfern.Location = New System.Drawing.Point(425, 570)
        Me.CheckBox_PDATastenOpfern.Name = "CheckBox_PDATastenOpfern"
        Me.CheckBox_PDATastenOpfern.Size = New System.Drawing.Size(176, 23)
        Me.CheckBox_PDATastenOpfern.TabIndex = 126
        Me.CheckBox_PDATastenOpfern.Text = "Hybridansicht aktivieren"
        Me.CheckBox_PDATastenOpfern.UseVisualStyleBackColor = True
        '
        'ComboBox_Ebenenauswahl_Teil
        '
        Me.ComboBox_Ebenenauswahl_Teil.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Ebenenauswahl_Teil.FormattingEnabled = True
        Me.ComboBox_Ebenenauswahl_Teil.Location = New System.Drawing.Point(803, 602)
        Me.ComboBox_Ebenenauswahl_Teil.Name = "ComboBox_Ebenenauswahl_Teil"
        Me.ComboBox_Ebenenauswahl_Teil.Size = New System.Drawing.Size(186, 27)
        Me.ComboBox_Ebenenauswahl_Teil.TabIndex = 42
        '
        'Label_EbeneTeilabrechnung
        '
        Me.Label_EbeneTeilabrechnung.AutoSize = True
        Me.Label_EbeneTeilabrechnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_EbeneTeilabrechnung.Location = New System.Drawing.Point(421, 605)
        Me.Label_EbeneTeilabrechnung.Name = "Label_EbeneTeilabrechnung"
        Me.Label_EbeneTeilabrechnung.Size = New System.Drawing.Size(364, 19)
        Me.Label_EbeneTeilabrechnung.TabIndex = 41
        Me.Label_EbeneTeilabrechnung.Text = "Folgende Ebene bei der Teilabrechnung am PDA aufrufen:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(303, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 19)
        Me.Label6.TabIndex = 124
        '
        'CheckBox_PDAFertig
        '
        Me.CheckBox_PDAFertig.AutoSize = True
        Me.CheckBox_PDAFertig.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_PDAFertig.Location = New System.Drawing.Point(566, 123)
        Me.CheckBox_PDAFertig.Name = "CheckBox_PDAFertig"
        Me.CheckBox_PDAFertig.Size = New System.Drawing.Size(382, 23)
        Me.CheckBox_PDAFertig.TabIndex = 125
        Me.CheckBox_PDAFertig.Text = """Fertig"" statt die Linktaste 4 unten anzeigen (grüne Taste)"
        Me.CheckBox_PDAFertig.UseVisualStyleBackColor = True
        '
        'Panel_Hybrid
        '
        Me.Panel_Hybrid.BackColor = System.Drawing.Color.White
        Me.Panel_Hybrid.Controls.Add(Me.Label10)
        Me.Panel_Hybrid.Location = New System.Drawing.Point(1140, 413)
        Me.Panel_Hybrid.Name = "Panel_Hybrid"
        Me.Panel_Hybrid.Size = New System.Drawing.Size(271, 129)
        Me.Panel_Hybrid.TabIndex = 123
        Me.Panel_Hybrid.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(272, 80)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "100 Melange                  2,99" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "120 Sachertorte              5,50" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "220 Zirbenschnaps          " &
    "  3,50" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "100 Melange                  2,99" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "120 Sachertorte              5,50"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 666)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 181
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_automatischbefuellen
        '
        Me.btn_automatischbefuellen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_automatischbefuellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_automatischbefuellen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_automatischbefuellen.ForeColor = System.Drawing.Color.White
        Me.btn_automatischbefuellen.Image = My.Resources.Resources.aktualisieren
        Me.btn_automatischbefuellen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_automatischbefuellen.Location = New System.Drawing.Point(429, 666)
        Me.btn_automatischbefuellen.Name = "btn_automatischbefuellen"
        Me.btn_automatischbefuellen.Size = New System.Drawing.Size(271, 35)
        Me.btn_automatischbefuellen.TabIndex = 74
        Me.btn_automatischbefuellen.Text = " Tasten automatisch befüllen"
        Me.btn_automatischbefuellen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_automatischbefuellen.UseVisualStyleBackColor = False
        '
        'btn_ebeneloeschen
        '
        Me.btn_ebeneloeschen.BackColor = System.Drawing.Color.White
        Me.btn_ebeneloeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ebeneloeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ebeneloeschen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_ebeneloeschen.Location = New System.Drawing.Point(881, 273)
        Me.btn_ebeneloeschen.Name = "btn_ebeneloeschen"
        Me.btn_ebeneloeschen.Size = New System.Drawing.Size(26, 26)
        Me.btn_ebeneloeschen.TabIndex = 94
        Me.btn_ebeneloeschen.UseVisualStyleBackColor = False
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.Image = My.Resources.Resources.floppyicon16
        Me.btn_speichern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_speichern.Location = New System.Drawing.Point(425, 505)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(389, 37)
        Me.btn_speichern.TabIndex = 93
        Me.btn_speichern.Text = " Taste Speichern"
        Me.btn_speichern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschen.ForeColor = System.Drawing.Color.White
        Me.btn_loeschen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_loeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen.Location = New System.Drawing.Point(842, 505)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(147, 37)
        Me.btn_loeschen.TabIndex = 92
        Me.btn_loeschen.Text = " Taste löschen"
        Me.btn_loeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.DT40001
        Me.PictureBox1.Location = New System.Drawing.Point(1, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(407, 613)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 182
        Me.PictureBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(424, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(404, 28)
        Me.Label8.TabIndex = 183
        Me.Label8.Text = "Touch-Tasten für XPLORE Handhelds"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(397, 579)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(24, 1)
        Me.Panel2.TabIndex = 184
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(397, 151)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 429)
        Me.Panel3.TabIndex = 185
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(384, 151)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(13, 1)
        Me.Panel4.TabIndex = 186
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(12, 633)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(364, 19)
        Me.Label9.TabIndex = 187
        Me.Label9.Text = "Rechtsklick um eine Taste zu kopieren und zu verschieben"
        '
        'Label_DeviceType
        '
        Me.Label_DeviceType.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_DeviceType.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DeviceType.ForeColor = System.Drawing.Color.White
        Me.Label_DeviceType.Location = New System.Drawing.Point(133, 578)
        Me.Label_DeviceType.Name = "Label_DeviceType"
        Me.Label_DeviceType.Size = New System.Drawing.Size(135, 27)
        Me.Label_DeviceType.TabIndex = 188
        Me.Label_DeviceType.Text = "XPLORE"
        Me.Label_DeviceType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_ColorSmart
        '
        Me.Panel_ColorSmart.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel_ColorSmart.Controls.Add(Me.Panel_SC_Black)
        Me.Panel_ColorSmart.Controls.Add(Me.Panel_SC_White)
        Me.Panel_ColorSmart.Controls.Add(Me.Panel_SC_Background)
        Me.Panel_ColorSmart.Controls.Add(Me.Panel_SC_Gray)
        Me.Panel_ColorSmart.Controls.Add(Me.Panel_SC_Gold)
        Me.Panel_ColorSmart.Controls.Add(Me.Panel_SC_Blue)
        Me.Panel_ColorSmart.Controls.Add(Me.Panel_SC_Orangered)
        Me.Panel_ColorSmart.Controls.Add(Me.Panel_SC_Yellowgreen)
        Me.Panel_ColorSmart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_ColorSmart.Location = New System.Drawing.Point(414, 155)
        Me.Panel_ColorSmart.Name = "Panel_ColorSmart"
        Me.Panel_ColorSmart.Size = New System.Drawing.Size(564, 105)
        Me.Panel_ColorSmart.TabIndex = 189
        '
        'Panel_SC_Black
        '
        Me.Panel_SC_Black.BackColor = System.Drawing.Color.Black
        Me.Panel_SC_Black.Location = New System.Drawing.Point(417, 4)
        Me.Panel_SC_Black.Name = "Panel_SC_Black"
        Me.Panel_SC_Black.Size = New System.Drawing.Size(142, 45)
        Me.Panel_SC_Black.TabIndex = 89
        '
        'Panel_SC_White
        '
        Me.Panel_SC_White.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_SC_White.Location = New System.Drawing.Point(417, 55)
        Me.Panel_SC_White.Name = "Panel_SC_White"
        Me.Panel_SC_White.Size = New System.Drawing.Size(142, 45)
        Me.Panel_SC_White.TabIndex = 88
        '
        'Panel_SC_Background
        '
        Me.Panel_SC_Background.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel_SC_Background.Location = New System.Drawing.Point(279, 55)
        Me.Panel_SC_Background.Name = "Panel_SC_Background"
        Me.Panel_SC_Background.Size = New System.Drawing.Size(132, 45)
        Me.Panel_SC_Background.TabIndex = 82
        '
        'Panel_SC_Gray
        '
        Me.Panel_SC_Gray.BackColor = System.Drawing.Color.DarkGray
        Me.Panel_SC_Gray.Location = New System.Drawing.Point(141, 55)
        Me.Panel_SC_Gray.Name = "Panel_SC_Gray"
        Me.Panel_SC_Gray.Size = New System.Drawing.Size(132, 45)
        Me.Panel_SC_Gray.TabIndex = 81
        '
        'Panel_SC_Gold
        '
        Me.Panel_SC_Gold.BackColor = System.Drawing.Color.Orange
        Me.Panel_SC_Gold.Location = New System.Drawing.Point(3, 55)
        Me.Panel_SC_Gold.Name = "Panel_SC_Gold"
        Me.Panel_SC_Gold.Size = New System.Drawing.Size(132, 45)
        Me.Panel_SC_Gold.TabIndex = 80
        '
        'Panel_SC_Blue
        '
        Me.Panel_SC_Blue.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_SC_Blue.Location = New System.Drawing.Point(279, 4)
        Me.Panel_SC_Blue.Name = "Panel_SC_Blue"
        Me.Panel_SC_Blue.Size = New System.Drawing.Size(132, 45)
        Me.Panel_SC_Blue.TabIndex = 2
        '
        'Panel_SC_Orangered
        '
        Me.Panel_SC_Orangered.BackColor = System.Drawing.Color.OrangeRed
        Me.Panel_SC_Orangered.Location = New System.Drawing.Point(141, 4)
        Me.Panel_SC_Orangered.Name = "Panel_SC_Orangered"
        Me.Panel_SC_Orangered.Size = New System.Drawing.Size(132, 45)
        Me.Panel_SC_Orangered.TabIndex = 1
        '
        'Panel_SC_Yellowgreen
        '
        Me.Panel_SC_Yellowgreen.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel_SC_Yellowgreen.Location = New System.Drawing.Point(3, 4)
        Me.Panel_SC_Yellowgreen.Name = "Panel_SC_Yellowgreen"
        Me.Panel_SC_Yellowgreen.Size = New System.Drawing.Size(132, 45)
        Me.Panel_SC_Yellowgreen.TabIndex = 0
        '
        'frm_PDAFlexXTasten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 713)
        Me.Controls.Add(Me.Panel_ColorSmart)
        Me.Controls.Add(Me.Label_DeviceType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboBox_Ebenenauswahl_Teil)
        Me.Controls.Add(Me.CheckBox_PDAMehrTastenOpfern)
        Me.Controls.Add(Me.Label_EbeneTeilabrechnung)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.CheckBox_PDATastenOpfern)
        Me.Controls.Add(Me.Panel_Farben)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.TextBox_Artikelnummer)
        Me.Controls.Add(Me.btn_automatischbefuellen)
        Me.Controls.Add(Me.ComboBox_Funktionsauswahl)
        Me.Controls.Add(Me.Panel_Hybrid)
        Me.Controls.Add(Me.btn_ebeneloeschen)
        Me.Controls.Add(Me.Panel_menue)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.CheckBox_PDAFertig)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_menge)
        Me.Controls.Add(Me.lbl_menge)
        Me.Controls.Add(Me.btn_LinkTasteSpeichern)
        Me.Controls.Add(Me.ComboBox_Sprungebene)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_sprungebene)
        Me.Controls.Add(Me.ComboBox_LinkTaste)
        Me.Controls.Add(Me.CheckBox_DoppeltGrosseTasten)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox_nurManager)
        Me.Controls.Add(Me.TextBox_EbenenName)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox_Tastenart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox_ArtikelAuswahl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbl_beschriftung)
        Me.Controls.Add(Me.ComboBox_Ebenenauswahl)
        Me.Controls.Add(Me.TextBox_Beschriftung)
        Me.Controls.Add(Me.lbl_artikel)
        Me.Controls.Add(Me.Panel_Vorschau)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_PDAFlexXTasten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO PDA Touchtastenkonfiguration"
        Me.Panel_menue.ResumeLayout(False)
        Me.Panel_Vorschau.ResumeLayout(False)
        Me.Panel_PDATouchTasten.ResumeLayout(False)
        Me.Panel_PDATitelHintergrund.ResumeLayout(False)
        Me.Panel_PDATitelHintergrund.PerformLayout()
        Me.Panel_Farben.ResumeLayout(False)
        Me.Panel_Hybrid.ResumeLayout(False)
        Me.Panel_Hybrid.PerformLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ColorSmart.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
