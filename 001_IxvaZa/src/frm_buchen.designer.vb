Partial Class frm_buchen
    Inherits System.Windows.Forms.Form


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_buchen))
        Me.Panel_menue = New System.Windows.Forms.Panel
        Me.btn_Sitzplatz = New System.Windows.Forms.Button
        Me.btn_Start = New System.Windows.Forms.Button
        Me.btn_Ebene4 = New System.Windows.Forms.Button
        Me.btn_Ebene1 = New System.Windows.Forms.Button
        Me.btn_Modifikationen = New System.Windows.Forms.Button
        Me.btn_Ebene3 = New System.Windows.Forms.Button
        Me.btn_fertig = New System.Windows.Forms.Button
        Me.btn_Ebene2 = New System.Windows.Forms.Button
        Me.btn_abbrechen = New System.Windows.Forms.Button
        Me.btn_Artikelliste = New System.Windows.Forms.Button
        Me.btn_menue = New System.Windows.Forms.Button
        Me.Panel_titel = New System.Windows.Forms.Panel
        Me.TextBox_Artikelsuche = New System.Windows.Forms.TextBox
        Me.lbl_Ebene = New System.Windows.Forms.Label
        Me.lbl_Titel = New System.Windows.Forms.Label
        Me.Panel_Touchtasten = New System.Windows.Forms.Panel
        Me.btn_SchnellEbene4 = New System.Windows.Forms.Button
        Me.Button_BlaetternHoch = New System.Windows.Forms.Button
        Me.Button_BlaetternRunter = New System.Windows.Forms.Button
        Me.btn_Modif = New System.Windows.Forms.Button
        Me.btn_Gebuchtes = New System.Windows.Forms.Button
        Me.btn18 = New System.Windows.Forms.Button
        Me.btn17 = New System.Windows.Forms.Button
        Me.btn16 = New System.Windows.Forms.Button
        Me.btn15 = New System.Windows.Forms.Button
        Me.btn14 = New System.Windows.Forms.Button
        Me.btn13 = New System.Windows.Forms.Button
        Me.btn12 = New System.Windows.Forms.Button
        Me.btn11 = New System.Windows.Forms.Button
        Me.btn10 = New System.Windows.Forms.Button
        Me.btn9 = New System.Windows.Forms.Button
        Me.btn8 = New System.Windows.Forms.Button
        Me.btn7 = New System.Windows.Forms.Button
        Me.btn6 = New System.Windows.Forms.Button
        Me.btn5 = New System.Windows.Forms.Button
        Me.btn4 = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn1 = New System.Windows.Forms.Button
        Me.Picturebox_xx = New System.Windows.Forms.PictureBox
        Me.ListBox_Buchung_Klein = New System.Windows.Forms.ListBox
        Me.btn_Tastenansicht = New System.Windows.Forms.Button
        Me.btn_modifikation = New System.Windows.Forms.Button
        Me.btn_Storno = New System.Windows.Forms.Button
        Me.ListBox_Buchung = New System.Windows.Forms.ListBox
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.ListBox_Artikel = New System.Windows.Forms.ListBox
        Me.Panel_Sitzplatz = New System.Windows.Forms.Panel
        Me.btn_AlleZeigen = New System.Windows.Forms.Button
        Me.btn_Platz10 = New System.Windows.Forms.Button
        Me.btn_Platz9 = New System.Windows.Forms.Button
        Me.btn_Platz8 = New System.Windows.Forms.Button
        Me.btn_Platz7 = New System.Windows.Forms.Button
        Me.btn_Platz6 = New System.Windows.Forms.Button
        Me.btn_Platz5 = New System.Windows.Forms.Button
        Me.btn_Platz4 = New System.Windows.Forms.Button
        Me.btn_Platz3 = New System.Windows.Forms.Button
        Me.btn_Platz2 = New System.Windows.Forms.Button
        Me.btn_Platz1 = New System.Windows.Forms.Button
        Me.btn_Platz0 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel_Aenderungen = New System.Windows.Forms.Panel
        Me.btn_Handschriftlich = New System.Windows.Forms.Button
        Me.btn_Menge = New System.Windows.Forms.Button
        Me.btn_alle = New System.Windows.Forms.Button
        Me.btn_Spezifisch = New System.Windows.Forms.Button
        Me.btn_AenderungAbbrechen = New System.Windows.Forms.Button
        Me.btn_Preisaenderung = New System.Windows.Forms.Button
        Me.btn_weniger = New System.Windows.Forms.Button
        Me.btn_mehr = New System.Windows.Forms.Button
        Me.btn_ohne = New System.Windows.Forms.Button
        Me.btn_mit = New System.Windows.Forms.Button
        Me.ListBox_Modifikationen = New System.Windows.Forms.ListBox
        Me.TextBox_Zusatztext = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox_Gangfolge = New System.Windows.Forms.ComboBox
        Me.ComboBox_Sitzplatz = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl_AenderungsTitel = New System.Windows.Forms.Label
        Me.Panel_Splitt = New System.Windows.Forms.Panel
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lbl_Summe = New System.Windows.Forms.Label
        Me.button_SummeZeigen = New System.Windows.Forms.Button
        Me.btn_tauschen = New System.Windows.Forms.Button
        Me.Button_Teilabrechnung = New System.Windows.Forms.Button
        Me.Button_abbrechenSplitt = New System.Windows.Forms.Button
        Me.ComboBox_quellplatz = New System.Windows.Forms.ComboBox
        Me.ComboBox_Zielplatz = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbl_SplittTitel = New System.Windows.Forms.Label
        Me.ListBox_Splitt = New System.Windows.Forms.ListBox
        Me.Panel_Fernabruf = New System.Windows.Forms.Panel
        Me.btn_annoncieren = New System.Windows.Forms.Button
        Me.btn_Fernabrufexit = New System.Windows.Forms.Button
        Me.Label_Abruf = New System.Windows.Forms.Label
        Me.ListBox_Fernabruf = New System.Windows.Forms.ListBox
        Me.Panel_Inputbox = New System.Windows.Forms.Panel
        Me.btn_Tastatur = New System.Windows.Forms.Button
        Me.btn_plusmenge = New System.Windows.Forms.Button
        Me.btn_minusmenge = New System.Windows.Forms.Button
        Me.lbl_preiseingeben = New System.Windows.Forms.Label
        Me.btn_preisabbruch = New System.Windows.Forms.Button
        Me.btn_preisok = New System.Windows.Forms.Button
        Me.TextBox_preis = New System.Windows.Forms.TextBox
        Me.lbl_preiseingabe = New System.Windows.Forms.Label
        Me.btn_Plus = New System.Windows.Forms.Button
        Me.Panel_handschriftlich = New System.Windows.Forms.Panel
        Me.btn_HandschriftlichSpeichern = New System.Windows.Forms.Button
        Me.btn_BildschirmLoeschen = New System.Windows.Forms.Button
        Me.btn_HandschriftlichAbbrechen = New System.Windows.Forms.Button
        Me.Panel_Allergiker = New System.Windows.Forms.Panel
        Me.ComboBox_Allergiker2 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Allergiker1 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btn_allergikerAbbrechen = New System.Windows.Forms.Button
        Me.ListBox_Allergiker = New System.Windows.Forms.ListBox
        Me.Panel_Barcode = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button_BarcodeSchliessen = New System.Windows.Forms.Button
        Me.textbox_Barcode = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel_menue.SuspendLayout()
        Me.Panel_titel.SuspendLayout()
        Me.Panel_Touchtasten.SuspendLayout()
        Me.Panel_Sitzplatz.SuspendLayout()
        Me.Panel_Aenderungen.SuspendLayout()
        Me.Panel_Splitt.SuspendLayout()
        Me.Panel_Fernabruf.SuspendLayout()
        Me.Panel_Inputbox.SuspendLayout()
        Me.Panel_handschriftlich.SuspendLayout()
        Me.Panel_Allergiker.SuspendLayout()
        Me.Panel_Barcode.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_menue
        '
        Me.Panel_menue.BackColor = System.Drawing.Color.White
        Me.Panel_menue.Controls.Add(Me.btn_Sitzplatz)
        Me.Panel_menue.Controls.Add(Me.btn_Start)
        Me.Panel_menue.Controls.Add(Me.btn_Ebene4)
        Me.Panel_menue.Controls.Add(Me.btn_Ebene1)
        Me.Panel_menue.Controls.Add(Me.btn_Modifikationen)
        Me.Panel_menue.Controls.Add(Me.btn_Ebene3)
        Me.Panel_menue.Controls.Add(Me.btn_fertig)
        Me.Panel_menue.Controls.Add(Me.btn_Ebene2)
        Me.Panel_menue.Controls.Add(Me.btn_abbrechen)
        Me.Panel_menue.Controls.Add(Me.btn_Artikelliste)
        Me.Panel_menue.Location = New System.Drawing.Point(75, 36)
        Me.Panel_menue.Name = "Panel_menue"
        Me.Panel_menue.Size = New System.Drawing.Size(240, 194)
        Me.Panel_menue.Tag = ""
        '
        'btn_Sitzplatz
        '
        Me.btn_Sitzplatz.BackColor = System.Drawing.Color.Yellow
        Me.btn_Sitzplatz.Location = New System.Drawing.Point(3, 117)
        Me.btn_Sitzplatz.Name = "btn_Sitzplatz"
        Me.btn_Sitzplatz.Size = New System.Drawing.Size(115, 35)
        Me.btn_Sitzplatz.TabIndex = 59
        Me.btn_Sitzplatz.Tag = ""
        Me.btn_Sitzplatz.Text = "Sitzplatz"
        '
        'btn_Start
        '
        Me.btn_Start.BackColor = System.Drawing.Color.White
        Me.btn_Start.Location = New System.Drawing.Point(3, 3)
        Me.btn_Start.Name = "btn_Start"
        Me.btn_Start.Size = New System.Drawing.Size(115, 35)
        Me.btn_Start.TabIndex = 58
        Me.btn_Start.Tag = ""
        Me.btn_Start.Text = "xX"
        '
        'btn_Ebene4
        '
        Me.btn_Ebene4.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Ebene4.Location = New System.Drawing.Point(122, 117)
        Me.btn_Ebene4.Name = "btn_Ebene4"
        Me.btn_Ebene4.Size = New System.Drawing.Size(115, 35)
        Me.btn_Ebene4.TabIndex = 57
        Me.btn_Ebene4.Tag = "4"
        Me.btn_Ebene4.Text = "Ebene 4"
        '
        'btn_Ebene1
        '
        Me.btn_Ebene1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Ebene1.Location = New System.Drawing.Point(122, 3)
        Me.btn_Ebene1.Name = "btn_Ebene1"
        Me.btn_Ebene1.Size = New System.Drawing.Size(115, 35)
        Me.btn_Ebene1.TabIndex = 55
        Me.btn_Ebene1.Tag = "1"
        Me.btn_Ebene1.Text = "Ebene 1"
        '
        'btn_Modifikationen
        '
        Me.btn_Modifikationen.BackColor = System.Drawing.Color.Yellow
        Me.btn_Modifikationen.Location = New System.Drawing.Point(3, 79)
        Me.btn_Modifikationen.Name = "btn_Modifikationen"
        Me.btn_Modifikationen.Size = New System.Drawing.Size(115, 35)
        Me.btn_Modifikationen.TabIndex = 54
        Me.btn_Modifikationen.Tag = ""
        Me.btn_Modifikationen.Text = "Artikelinformation"
        '
        'btn_Ebene3
        '
        Me.btn_Ebene3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Ebene3.Location = New System.Drawing.Point(122, 79)
        Me.btn_Ebene3.Name = "btn_Ebene3"
        Me.btn_Ebene3.Size = New System.Drawing.Size(115, 35)
        Me.btn_Ebene3.TabIndex = 52
        Me.btn_Ebene3.Tag = "3"
        Me.btn_Ebene3.Text = "Ebene 3"
        '
        'btn_fertig
        '
        Me.btn_fertig.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_fertig.Location = New System.Drawing.Point(3, 155)
        Me.btn_fertig.Name = "btn_fertig"
        Me.btn_fertig.Size = New System.Drawing.Size(115, 35)
        Me.btn_fertig.TabIndex = 51
        Me.btn_fertig.Tag = ""
        Me.btn_fertig.Text = "Fertig"
        '
        'btn_Ebene2
        '
        Me.btn_Ebene2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Ebene2.Location = New System.Drawing.Point(122, 41)
        Me.btn_Ebene2.Name = "btn_Ebene2"
        Me.btn_Ebene2.Size = New System.Drawing.Size(115, 35)
        Me.btn_Ebene2.TabIndex = 50
        Me.btn_Ebene2.Tag = "2"
        Me.btn_Ebene2.Text = "Ebene 2"
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_abbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_abbrechen.Location = New System.Drawing.Point(122, 155)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(115, 35)
        Me.btn_abbrechen.TabIndex = 48
        Me.btn_abbrechen.Tag = ""
        Me.btn_abbrechen.Text = "abbrechen"
        '
        'btn_Artikelliste
        '
        Me.btn_Artikelliste.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Artikelliste.Location = New System.Drawing.Point(3, 41)
        Me.btn_Artikelliste.Name = "btn_Artikelliste"
        Me.btn_Artikelliste.Size = New System.Drawing.Size(115, 35)
        Me.btn_Artikelliste.TabIndex = 46
        Me.btn_Artikelliste.Tag = ""
        Me.btn_Artikelliste.Text = "Artikelliste"
        '
        'btn_menue
        '
        Me.btn_menue.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_menue.Location = New System.Drawing.Point(189, 0)
        Me.btn_menue.Name = "btn_menue"
        Me.btn_menue.Size = New System.Drawing.Size(51, 30)
        Me.btn_menue.TabIndex = 63
        Me.btn_menue.Tag = "buchen"
        Me.btn_menue.Text = "..."
        '
        'Panel_titel
        '
        Me.Panel_titel.BackColor = System.Drawing.Color.White
        Me.Panel_titel.Controls.Add(Me.TextBox_Artikelsuche)
        Me.Panel_titel.Controls.Add(Me.lbl_Ebene)
        Me.Panel_titel.Controls.Add(Me.lbl_Titel)
        Me.Panel_titel.Location = New System.Drawing.Point(0, 0)
        Me.Panel_titel.Name = "Panel_titel"
        Me.Panel_titel.Size = New System.Drawing.Size(315, 30)
        '
        'TextBox_Artikelsuche
        '
        Me.TextBox_Artikelsuche.Location = New System.Drawing.Point(103, 10)
        Me.TextBox_Artikelsuche.Name = "TextBox_Artikelsuche"
        Me.TextBox_Artikelsuche.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_Artikelsuche.TabIndex = 64
        Me.TextBox_Artikelsuche.Visible = False
        '
        'lbl_Ebene
        '
        Me.lbl_Ebene.BackColor = System.Drawing.Color.White
        Me.lbl_Ebene.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lbl_Ebene.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Ebene.Location = New System.Drawing.Point(161, 14)
        Me.lbl_Ebene.Name = "lbl_Ebene"
        Me.lbl_Ebene.Size = New System.Drawing.Size(22, 10)
        Me.lbl_Ebene.Text = "000"
        Me.lbl_Ebene.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Titel
        '
        Me.lbl_Titel.BackColor = System.Drawing.Color.White
        Me.lbl_Titel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lbl_Titel.Location = New System.Drawing.Point(3, 0)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(312, 45)
        Me.lbl_Titel.Text = "Frau Beispiel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tisch: 1 Stüberl 1"
        '
        'Panel_Touchtasten
        '
        Me.Panel_Touchtasten.BackColor = System.Drawing.Color.Black
        Me.Panel_Touchtasten.Controls.Add(Me.btn_SchnellEbene4)
        Me.Panel_Touchtasten.Controls.Add(Me.Button_BlaetternHoch)
        Me.Panel_Touchtasten.Controls.Add(Me.Button_BlaetternRunter)
        Me.Panel_Touchtasten.Controls.Add(Me.btn_Modif)
        Me.Panel_Touchtasten.Controls.Add(Me.btn_Gebuchtes)
        Me.Panel_Touchtasten.Controls.Add(Me.btn18)
        Me.Panel_Touchtasten.Controls.Add(Me.btn17)
        Me.Panel_Touchtasten.Controls.Add(Me.btn16)
        Me.Panel_Touchtasten.Controls.Add(Me.btn15)
        Me.Panel_Touchtasten.Controls.Add(Me.btn14)
        Me.Panel_Touchtasten.Controls.Add(Me.btn13)
        Me.Panel_Touchtasten.Controls.Add(Me.btn12)
        Me.Panel_Touchtasten.Controls.Add(Me.btn11)
        Me.Panel_Touchtasten.Controls.Add(Me.btn10)
        Me.Panel_Touchtasten.Controls.Add(Me.btn9)
        Me.Panel_Touchtasten.Controls.Add(Me.btn8)
        Me.Panel_Touchtasten.Controls.Add(Me.btn7)
        Me.Panel_Touchtasten.Controls.Add(Me.btn6)
        Me.Panel_Touchtasten.Controls.Add(Me.btn5)
        Me.Panel_Touchtasten.Controls.Add(Me.btn4)
        Me.Panel_Touchtasten.Controls.Add(Me.btn3)
        Me.Panel_Touchtasten.Controls.Add(Me.btn2)
        Me.Panel_Touchtasten.Controls.Add(Me.btn1)
        Me.Panel_Touchtasten.Controls.Add(Me.Picturebox_xx)
        Me.Panel_Touchtasten.Controls.Add(Me.ListBox_Buchung_Klein)
        Me.Panel_Touchtasten.Location = New System.Drawing.Point(578, 36)
        Me.Panel_Touchtasten.Name = "Panel_Touchtasten"
        Me.Panel_Touchtasten.Size = New System.Drawing.Size(240, 379)
        Me.Panel_Touchtasten.Visible = False
        '
        'btn_SchnellEbene4
        '
        Me.btn_SchnellEbene4.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_SchnellEbene4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_SchnellEbene4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_SchnellEbene4.Location = New System.Drawing.Point(119, 325)
        Me.btn_SchnellEbene4.Name = "btn_SchnellEbene4"
        Me.btn_SchnellEbene4.Size = New System.Drawing.Size(63, 44)
        Me.btn_SchnellEbene4.TabIndex = 75
        Me.btn_SchnellEbene4.Tag = ""
        Me.btn_SchnellEbene4.Text = "Ebene 4"
        '
        'Button_BlaetternHoch
        '
        Me.Button_BlaetternHoch.BackColor = System.Drawing.Color.White
        Me.Button_BlaetternHoch.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Button_BlaetternHoch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_BlaetternHoch.Location = New System.Drawing.Point(52, 260)
        Me.Button_BlaetternHoch.Name = "Button_BlaetternHoch"
        Me.Button_BlaetternHoch.Size = New System.Drawing.Size(61, 44)
        Me.Button_BlaetternHoch.TabIndex = 85
        Me.Button_BlaetternHoch.Tag = ""
        Me.Button_BlaetternHoch.Text = "▲"
        Me.Button_BlaetternHoch.Visible = False
        '
        'Button_BlaetternRunter
        '
        Me.Button_BlaetternRunter.BackColor = System.Drawing.Color.White
        Me.Button_BlaetternRunter.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Button_BlaetternRunter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_BlaetternRunter.Location = New System.Drawing.Point(144, 260)
        Me.Button_BlaetternRunter.Name = "Button_BlaetternRunter"
        Me.Button_BlaetternRunter.Size = New System.Drawing.Size(61, 44)
        Me.Button_BlaetternRunter.TabIndex = 84
        Me.Button_BlaetternRunter.Tag = ""
        Me.Button_BlaetternRunter.Text = "▼"
        Me.Button_BlaetternRunter.Visible = False
        '
        'btn_Modif
        '
        Me.btn_Modif.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Modif.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Modif.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Modif.Location = New System.Drawing.Point(59, 325)
        Me.btn_Modif.Name = "btn_Modif"
        Me.btn_Modif.Size = New System.Drawing.Size(61, 44)
        Me.btn_Modif.TabIndex = 81
        Me.btn_Modif.Tag = ""
        Me.btn_Modif.Text = "Änderung"
        '
        'btn_Gebuchtes
        '
        Me.btn_Gebuchtes.BackColor = System.Drawing.Color.Yellow
        Me.btn_Gebuchtes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Gebuchtes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Gebuchtes.Location = New System.Drawing.Point(0, 325)
        Me.btn_Gebuchtes.Name = "btn_Gebuchtes"
        Me.btn_Gebuchtes.Size = New System.Drawing.Size(60, 44)
        Me.btn_Gebuchtes.TabIndex = 73
        Me.btn_Gebuchtes.Tag = ""
        Me.btn_Gebuchtes.Text = "Gebuchte Artikel"
        '
        'btn18
        '
        Me.btn18.BackColor = System.Drawing.Color.White
        Me.btn18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn18.Location = New System.Drawing.Point(119, 288)
        Me.btn18.Name = "btn18"
        Me.btn18.Size = New System.Drawing.Size(121, 36)
        Me.btn18.TabIndex = 72
        Me.btn18.Tag = "18"
        '
        'btn17
        '
        Me.btn17.BackColor = System.Drawing.Color.White
        Me.btn17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn17.Location = New System.Drawing.Point(0, 288)
        Me.btn17.Name = "btn17"
        Me.btn17.Size = New System.Drawing.Size(120, 36)
        Me.btn17.TabIndex = 71
        Me.btn17.Tag = "17"
        '
        'btn16
        '
        Me.btn16.BackColor = System.Drawing.Color.White
        Me.btn16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn16.Location = New System.Drawing.Point(119, 252)
        Me.btn16.Name = "btn16"
        Me.btn16.Size = New System.Drawing.Size(121, 38)
        Me.btn16.TabIndex = 70
        Me.btn16.Tag = "16"
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.White
        Me.btn15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn15.Location = New System.Drawing.Point(0, 252)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(120, 38)
        Me.btn15.TabIndex = 69
        Me.btn15.Tag = "15"
        '
        'btn14
        '
        Me.btn14.BackColor = System.Drawing.Color.White
        Me.btn14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn14.Location = New System.Drawing.Point(119, 216)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(121, 38)
        Me.btn14.TabIndex = 68
        Me.btn14.Tag = "14"
        '
        'btn13
        '
        Me.btn13.BackColor = System.Drawing.Color.White
        Me.btn13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn13.Location = New System.Drawing.Point(0, 216)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(120, 38)
        Me.btn13.TabIndex = 67
        Me.btn13.Tag = "13"
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.Color.White
        Me.btn12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn12.Location = New System.Drawing.Point(119, 180)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(121, 38)
        Me.btn12.TabIndex = 66
        Me.btn12.Tag = "12"
        '
        'btn11
        '
        Me.btn11.BackColor = System.Drawing.Color.White
        Me.btn11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn11.Location = New System.Drawing.Point(0, 180)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(120, 38)
        Me.btn11.TabIndex = 65
        Me.btn11.Tag = "11"
        '
        'btn10
        '
        Me.btn10.BackColor = System.Drawing.Color.White
        Me.btn10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn10.Location = New System.Drawing.Point(119, 144)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(121, 38)
        Me.btn10.TabIndex = 64
        Me.btn10.Tag = "10"
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.White
        Me.btn9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn9.Location = New System.Drawing.Point(0, 144)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(120, 38)
        Me.btn9.TabIndex = 63
        Me.btn9.Tag = "9"
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.White
        Me.btn8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn8.Location = New System.Drawing.Point(119, 108)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(121, 38)
        Me.btn8.TabIndex = 62
        Me.btn8.Tag = "8"
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.White
        Me.btn7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn7.Location = New System.Drawing.Point(0, 108)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(120, 38)
        Me.btn7.TabIndex = 61
        Me.btn7.Tag = "7"
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.White
        Me.btn6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn6.Location = New System.Drawing.Point(119, 72)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(121, 38)
        Me.btn6.TabIndex = 60
        Me.btn6.Tag = "6"
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.White
        Me.btn5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn5.Location = New System.Drawing.Point(0, 72)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(120, 38)
        Me.btn5.TabIndex = 59
        Me.btn5.Tag = "5"
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.White
        Me.btn4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn4.Location = New System.Drawing.Point(119, 36)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(121, 38)
        Me.btn4.TabIndex = 58
        Me.btn4.Tag = "4"
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.White
        Me.btn3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn3.Location = New System.Drawing.Point(0, 36)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(120, 38)
        Me.btn3.TabIndex = 57
        Me.btn3.Tag = "3"
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.White
        Me.btn2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn2.Location = New System.Drawing.Point(119, 0)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(121, 38)
        Me.btn2.TabIndex = 56
        Me.btn2.Tag = "2"
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.White
        Me.btn1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn1.Location = New System.Drawing.Point(0, 0)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(120, 38)
        Me.btn1.TabIndex = 55
        Me.btn1.Tag = "1"
        '
        'Picturebox_xx
        '
        Me.Picturebox_xx.Image = CType(resources.GetObject("Picturebox_xx.Image"), System.Drawing.Image)
        Me.Picturebox_xx.Location = New System.Drawing.Point(182, 325)
        Me.Picturebox_xx.Name = "Picturebox_xx"
        Me.Picturebox_xx.Size = New System.Drawing.Size(56, 43)
        Me.Picturebox_xx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ListBox_Buchung_Klein
        '
        Me.ListBox_Buchung_Klein.BackColor = System.Drawing.Color.White
        Me.ListBox_Buchung_Klein.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ListBox_Buchung_Klein.Location = New System.Drawing.Point(0, 0)
        Me.ListBox_Buchung_Klein.Name = "ListBox_Buchung_Klein"
        Me.ListBox_Buchung_Klein.Size = New System.Drawing.Size(240, 100)
        Me.ListBox_Buchung_Klein.TabIndex = 83
        Me.ListBox_Buchung_Klein.Visible = False
        '
        'btn_Tastenansicht
        '
        Me.btn_Tastenansicht.BackColor = System.Drawing.Color.Yellow
        Me.btn_Tastenansicht.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Tastenansicht.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Tastenansicht.Location = New System.Drawing.Point(0, 354)
        Me.btn_Tastenansicht.Name = "btn_Tastenansicht"
        Me.btn_Tastenansicht.Size = New System.Drawing.Size(60, 45)
        Me.btn_Tastenansicht.TabIndex = 74
        Me.btn_Tastenansicht.Tag = ""
        Me.btn_Tastenansicht.Text = "Artikel Tasten"
        '
        'btn_modifikation
        '
        Me.btn_modifikation.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_modifikation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_modifikation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_modifikation.Location = New System.Drawing.Point(57, 354)
        Me.btn_modifikation.Name = "btn_modifikation"
        Me.btn_modifikation.Size = New System.Drawing.Size(89, 45)
        Me.btn_modifikation.TabIndex = 80
        Me.btn_modifikation.Tag = ""
        Me.btn_modifikation.Text = "Änderung zu"
        '
        'btn_Storno
        '
        Me.btn_Storno.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_Storno.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Storno.ForeColor = System.Drawing.Color.White
        Me.btn_Storno.Location = New System.Drawing.Point(143, 354)
        Me.btn_Storno.Name = "btn_Storno"
        Me.btn_Storno.Size = New System.Drawing.Size(49, 45)
        Me.btn_Storno.TabIndex = 79
        Me.btn_Storno.Tag = ""
        Me.btn_Storno.Text = "-"
        '
        'ListBox_Buchung
        '
        Me.ListBox_Buchung.BackColor = System.Drawing.Color.White
        Me.ListBox_Buchung.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ListBox_Buchung.Location = New System.Drawing.Point(17, 78)
        Me.ListBox_Buchung.Name = "ListBox_Buchung"
        Me.ListBox_Buchung.Size = New System.Drawing.Size(143, 72)
        Me.ListBox_Buchung.TabIndex = 82
        Me.ListBox_Buchung.Visible = False
        '
        'ListBox_Artikel
        '
        Me.ListBox_Artikel.BackColor = System.Drawing.Color.White
        Me.ListBox_Artikel.Font = New System.Drawing.Font("Courier New", 14.0!, System.Drawing.FontStyle.Regular)
        Me.ListBox_Artikel.Location = New System.Drawing.Point(57, 45)
        Me.ListBox_Artikel.Name = "ListBox_Artikel"
        Me.ListBox_Artikel.Size = New System.Drawing.Size(255, 65)
        Me.ListBox_Artikel.TabIndex = 84
        Me.ListBox_Artikel.Visible = False
        '
        'Panel_Sitzplatz
        '
        Me.Panel_Sitzplatz.BackColor = System.Drawing.Color.White
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_AlleZeigen)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz10)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz9)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz8)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz7)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz6)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz5)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz4)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz3)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz2)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz1)
        Me.Panel_Sitzplatz.Controls.Add(Me.btn_Platz0)
        Me.Panel_Sitzplatz.Controls.Add(Me.Label1)
        Me.Panel_Sitzplatz.Location = New System.Drawing.Point(267, 56)
        Me.Panel_Sitzplatz.Name = "Panel_Sitzplatz"
        Me.Panel_Sitzplatz.Size = New System.Drawing.Size(240, 379)
        Me.Panel_Sitzplatz.Visible = False
        '
        'btn_AlleZeigen
        '
        Me.btn_AlleZeigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_AlleZeigen.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_AlleZeigen.ForeColor = System.Drawing.Color.White
        Me.btn_AlleZeigen.Location = New System.Drawing.Point(120, 270)
        Me.btn_AlleZeigen.Name = "btn_AlleZeigen"
        Me.btn_AlleZeigen.Size = New System.Drawing.Size(120, 56)
        Me.btn_AlleZeigen.TabIndex = 63
        Me.btn_AlleZeigen.Tag = ""
        Me.btn_AlleZeigen.Text = "Alle zeigen"
        '
        'btn_Platz10
        '
        Me.btn_Platz10.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz10.Location = New System.Drawing.Point(0, 270)
        Me.btn_Platz10.Name = "btn_Platz10"
        Me.btn_Platz10.Size = New System.Drawing.Size(121, 56)
        Me.btn_Platz10.TabIndex = 62
        Me.btn_Platz10.Tag = "10"
        Me.btn_Platz10.Text = "Platz 10"
        '
        'btn_Platz9
        '
        Me.btn_Platz9.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz9.Location = New System.Drawing.Point(120, 216)
        Me.btn_Platz9.Name = "btn_Platz9"
        Me.btn_Platz9.Size = New System.Drawing.Size(120, 56)
        Me.btn_Platz9.TabIndex = 61
        Me.btn_Platz9.Tag = "9"
        Me.btn_Platz9.Text = "Platz 9"
        '
        'btn_Platz8
        '
        Me.btn_Platz8.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz8.Location = New System.Drawing.Point(0, 216)
        Me.btn_Platz8.Name = "btn_Platz8"
        Me.btn_Platz8.Size = New System.Drawing.Size(121, 56)
        Me.btn_Platz8.TabIndex = 60
        Me.btn_Platz8.Tag = "8"
        Me.btn_Platz8.Text = "Platz 8"
        '
        'btn_Platz7
        '
        Me.btn_Platz7.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz7.Location = New System.Drawing.Point(120, 162)
        Me.btn_Platz7.Name = "btn_Platz7"
        Me.btn_Platz7.Size = New System.Drawing.Size(120, 56)
        Me.btn_Platz7.TabIndex = 59
        Me.btn_Platz7.Tag = "7"
        Me.btn_Platz7.Text = "Platz 7"
        '
        'btn_Platz6
        '
        Me.btn_Platz6.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz6.Location = New System.Drawing.Point(0, 162)
        Me.btn_Platz6.Name = "btn_Platz6"
        Me.btn_Platz6.Size = New System.Drawing.Size(121, 56)
        Me.btn_Platz6.TabIndex = 58
        Me.btn_Platz6.Tag = "6"
        Me.btn_Platz6.Text = "Platz 6"
        '
        'btn_Platz5
        '
        Me.btn_Platz5.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz5.Location = New System.Drawing.Point(120, 108)
        Me.btn_Platz5.Name = "btn_Platz5"
        Me.btn_Platz5.Size = New System.Drawing.Size(120, 56)
        Me.btn_Platz5.TabIndex = 57
        Me.btn_Platz5.Tag = "5"
        Me.btn_Platz5.Text = "Platz 5"
        '
        'btn_Platz4
        '
        Me.btn_Platz4.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz4.Location = New System.Drawing.Point(0, 108)
        Me.btn_Platz4.Name = "btn_Platz4"
        Me.btn_Platz4.Size = New System.Drawing.Size(121, 56)
        Me.btn_Platz4.TabIndex = 56
        Me.btn_Platz4.Tag = "4"
        Me.btn_Platz4.Text = "Platz 4"
        '
        'btn_Platz3
        '
        Me.btn_Platz3.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz3.Location = New System.Drawing.Point(120, 54)
        Me.btn_Platz3.Name = "btn_Platz3"
        Me.btn_Platz3.Size = New System.Drawing.Size(120, 56)
        Me.btn_Platz3.TabIndex = 55
        Me.btn_Platz3.Tag = "3"
        Me.btn_Platz3.Text = "Platz 3"
        '
        'btn_Platz2
        '
        Me.btn_Platz2.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz2.Location = New System.Drawing.Point(0, 54)
        Me.btn_Platz2.Name = "btn_Platz2"
        Me.btn_Platz2.Size = New System.Drawing.Size(121, 56)
        Me.btn_Platz2.TabIndex = 54
        Me.btn_Platz2.Tag = "2"
        Me.btn_Platz2.Text = "Platz 2"
        '
        'btn_Platz1
        '
        Me.btn_Platz1.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz1.Location = New System.Drawing.Point(120, 3)
        Me.btn_Platz1.Name = "btn_Platz1"
        Me.btn_Platz1.Size = New System.Drawing.Size(120, 56)
        Me.btn_Platz1.TabIndex = 53
        Me.btn_Platz1.Tag = "1"
        Me.btn_Platz1.Text = "Platz 1"
        '
        'btn_Platz0
        '
        Me.btn_Platz0.BackColor = System.Drawing.Color.Yellow
        Me.btn_Platz0.Location = New System.Drawing.Point(0, 3)
        Me.btn_Platz0.Name = "btn_Platz0"
        Me.btn_Platz0.Size = New System.Drawing.Size(121, 56)
        Me.btn_Platz0.TabIndex = 52
        Me.btn_Platz0.Tag = "0"
        Me.btn_Platz0.Text = "Platz 0"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(3, 334)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 41)
        Me.Label1.Text = "Sitzplatz wählen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_Aenderungen
        '
        Me.Panel_Aenderungen.BackColor = System.Drawing.Color.White
        Me.Panel_Aenderungen.Controls.Add(Me.btn_Handschriftlich)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_Menge)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_alle)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_Spezifisch)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_AenderungAbbrechen)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_Preisaenderung)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_weniger)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_mehr)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_ohne)
        Me.Panel_Aenderungen.Controls.Add(Me.btn_mit)
        Me.Panel_Aenderungen.Controls.Add(Me.ListBox_Modifikationen)
        Me.Panel_Aenderungen.Controls.Add(Me.TextBox_Zusatztext)
        Me.Panel_Aenderungen.Controls.Add(Me.Label4)
        Me.Panel_Aenderungen.Controls.Add(Me.ComboBox_Gangfolge)
        Me.Panel_Aenderungen.Controls.Add(Me.ComboBox_Sitzplatz)
        Me.Panel_Aenderungen.Controls.Add(Me.Label3)
        Me.Panel_Aenderungen.Controls.Add(Me.Label2)
        Me.Panel_Aenderungen.Controls.Add(Me.lbl_AenderungsTitel)
        Me.Panel_Aenderungen.Location = New System.Drawing.Point(834, 15)
        Me.Panel_Aenderungen.Name = "Panel_Aenderungen"
        Me.Panel_Aenderungen.Size = New System.Drawing.Size(240, 400)
        Me.Panel_Aenderungen.Visible = False
        '
        'btn_Handschriftlich
        '
        Me.btn_Handschriftlich.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Handschriftlich.Location = New System.Drawing.Point(179, 75)
        Me.btn_Handschriftlich.Name = "btn_Handschriftlich"
        Me.btn_Handschriftlich.Size = New System.Drawing.Size(61, 22)
        Me.btn_Handschriftlich.TabIndex = 107
        Me.btn_Handschriftlich.Tag = ""
        Me.btn_Handschriftlich.Text = "Hand."
        '
        'btn_Menge
        '
        Me.btn_Menge.BackColor = System.Drawing.Color.White
        Me.btn_Menge.Location = New System.Drawing.Point(0, 252)
        Me.btn_Menge.Name = "btn_Menge"
        Me.btn_Menge.Size = New System.Drawing.Size(63, 53)
        Me.btn_Menge.TabIndex = 102
        Me.btn_Menge.Tag = ""
        Me.btn_Menge.Text = "Menge"
        '
        'btn_alle
        '
        Me.btn_alle.BackColor = System.Drawing.Color.LightGray
        Me.btn_alle.Location = New System.Drawing.Point(163, 356)
        Me.btn_alle.Name = "btn_alle"
        Me.btn_alle.Size = New System.Drawing.Size(77, 44)
        Me.btn_alle.TabIndex = 89
        Me.btn_alle.Tag = ""
        Me.btn_alle.Text = "alle"
        '
        'btn_Spezifisch
        '
        Me.btn_Spezifisch.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Spezifisch.Location = New System.Drawing.Point(87, 356)
        Me.btn_Spezifisch.Name = "btn_Spezifisch"
        Me.btn_Spezifisch.Size = New System.Drawing.Size(77, 44)
        Me.btn_Spezifisch.TabIndex = 88
        Me.btn_Spezifisch.Tag = ""
        Me.btn_Spezifisch.Text = "spezifisch"
        '
        'btn_AenderungAbbrechen
        '
        Me.btn_AenderungAbbrechen.BackColor = System.Drawing.Color.Yellow
        Me.btn_AenderungAbbrechen.Location = New System.Drawing.Point(0, 356)
        Me.btn_AenderungAbbrechen.Name = "btn_AenderungAbbrechen"
        Me.btn_AenderungAbbrechen.Size = New System.Drawing.Size(88, 44)
        Me.btn_AenderungAbbrechen.TabIndex = 57
        Me.btn_AenderungAbbrechen.Tag = ""
        Me.btn_AenderungAbbrechen.Text = "schließen"
        '
        'btn_Preisaenderung
        '
        Me.btn_Preisaenderung.BackColor = System.Drawing.Color.White
        Me.btn_Preisaenderung.Location = New System.Drawing.Point(0, 304)
        Me.btn_Preisaenderung.Name = "btn_Preisaenderung"
        Me.btn_Preisaenderung.Size = New System.Drawing.Size(63, 53)
        Me.btn_Preisaenderung.TabIndex = 97
        Me.btn_Preisaenderung.Tag = ""
        Me.btn_Preisaenderung.Text = "Preis"
        '
        'btn_weniger
        '
        Me.btn_weniger.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_weniger.Location = New System.Drawing.Point(0, 227)
        Me.btn_weniger.Name = "btn_weniger"
        Me.btn_weniger.Size = New System.Drawing.Size(63, 27)
        Me.btn_weniger.TabIndex = 95
        Me.btn_weniger.Tag = ""
        Me.btn_weniger.Text = "weniger"
        '
        'btn_mehr
        '
        Me.btn_mehr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_mehr.Location = New System.Drawing.Point(0, 202)
        Me.btn_mehr.Name = "btn_mehr"
        Me.btn_mehr.Size = New System.Drawing.Size(63, 29)
        Me.btn_mehr.TabIndex = 94
        Me.btn_mehr.Tag = ""
        Me.btn_mehr.Text = "mehr"
        '
        'btn_ohne
        '
        Me.btn_ohne.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_ohne.ForeColor = System.Drawing.Color.White
        Me.btn_ohne.Location = New System.Drawing.Point(0, 151)
        Me.btn_ohne.Name = "btn_ohne"
        Me.btn_ohne.Size = New System.Drawing.Size(63, 52)
        Me.btn_ohne.TabIndex = 85
        Me.btn_ohne.Tag = ""
        Me.btn_ohne.Text = "ohne"
        '
        'btn_mit
        '
        Me.btn_mit.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_mit.Location = New System.Drawing.Point(0, 100)
        Me.btn_mit.Name = "btn_mit"
        Me.btn_mit.Size = New System.Drawing.Size(63, 52)
        Me.btn_mit.TabIndex = 84
        Me.btn_mit.Tag = ""
        Me.btn_mit.Text = "mit"
        '
        'ListBox_Modifikationen
        '
        Me.ListBox_Modifikationen.BackColor = System.Drawing.Color.White
        Me.ListBox_Modifikationen.Font = New System.Drawing.Font("Courier New", 14.0!, System.Drawing.FontStyle.Regular)
        Me.ListBox_Modifikationen.Location = New System.Drawing.Point(62, 100)
        Me.ListBox_Modifikationen.Name = "ListBox_Modifikationen"
        Me.ListBox_Modifikationen.Size = New System.Drawing.Size(178, 275)
        Me.ListBox_Modifikationen.TabIndex = 83
        '
        'TextBox_Zusatztext
        '
        Me.TextBox_Zusatztext.Location = New System.Drawing.Point(68, 75)
        Me.TextBox_Zusatztext.Name = "TextBox_Zusatztext"
        Me.TextBox_Zusatztext.Size = New System.Drawing.Size(111, 21)
        Me.TextBox_Zusatztext.TabIndex = 63
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(0, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Text = "Zusatzinfo:"
        '
        'ComboBox_Gangfolge
        '
        Me.ComboBox_Gangfolge.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_Gangfolge.Location = New System.Drawing.Point(0, 40)
        Me.ComboBox_Gangfolge.Name = "ComboBox_Gangfolge"
        Me.ComboBox_Gangfolge.Size = New System.Drawing.Size(179, 33)
        Me.ComboBox_Gangfolge.TabIndex = 52
        '
        'ComboBox_Sitzplatz
        '
        Me.ComboBox_Sitzplatz.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_Sitzplatz.Items.Add("0")
        Me.ComboBox_Sitzplatz.Items.Add("1")
        Me.ComboBox_Sitzplatz.Items.Add("2")
        Me.ComboBox_Sitzplatz.Items.Add("3")
        Me.ComboBox_Sitzplatz.Items.Add("4")
        Me.ComboBox_Sitzplatz.Items.Add("5")
        Me.ComboBox_Sitzplatz.Items.Add("6")
        Me.ComboBox_Sitzplatz.Items.Add("7")
        Me.ComboBox_Sitzplatz.Items.Add("8")
        Me.ComboBox_Sitzplatz.Items.Add("9")
        Me.ComboBox_Sitzplatz.Items.Add("10")
        Me.ComboBox_Sitzplatz.Location = New System.Drawing.Point(179, 40)
        Me.ComboBox_Sitzplatz.Name = "ComboBox_Sitzplatz"
        Me.ComboBox_Sitzplatz.Size = New System.Drawing.Size(61, 33)
        Me.ComboBox_Sitzplatz.TabIndex = 55
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(179, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Text = "Sitzplatz:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(0, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Gangfolge:"
        '
        'lbl_AenderungsTitel
        '
        Me.lbl_AenderungsTitel.BackColor = System.Drawing.Color.White
        Me.lbl_AenderungsTitel.ForeColor = System.Drawing.Color.Black
        Me.lbl_AenderungsTitel.Location = New System.Drawing.Point(0, 0)
        Me.lbl_AenderungsTitel.Name = "lbl_AenderungsTitel"
        Me.lbl_AenderungsTitel.Size = New System.Drawing.Size(240, 20)
        Me.lbl_AenderungsTitel.Text = "Änderung zu Wiener Schnitzel XXL"
        Me.lbl_AenderungsTitel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_Splitt
        '
        Me.Panel_Splitt.BackColor = System.Drawing.Color.White
        Me.Panel_Splitt.Controls.Add(Me.Button5)
        Me.Panel_Splitt.Controls.Add(Me.Button4)
        Me.Panel_Splitt.Controls.Add(Me.Button3)
        Me.Panel_Splitt.Controls.Add(Me.Button2)
        Me.Panel_Splitt.Controls.Add(Me.Button1)
        Me.Panel_Splitt.Controls.Add(Me.lbl_Summe)
        Me.Panel_Splitt.Controls.Add(Me.button_SummeZeigen)
        Me.Panel_Splitt.Controls.Add(Me.btn_tauschen)
        Me.Panel_Splitt.Controls.Add(Me.Button_Teilabrechnung)
        Me.Panel_Splitt.Controls.Add(Me.Button_abbrechenSplitt)
        Me.Panel_Splitt.Controls.Add(Me.ComboBox_quellplatz)
        Me.Panel_Splitt.Controls.Add(Me.ComboBox_Zielplatz)
        Me.Panel_Splitt.Controls.Add(Me.Label6)
        Me.Panel_Splitt.Controls.Add(Me.Label7)
        Me.Panel_Splitt.Controls.Add(Me.lbl_SplittTitel)
        Me.Panel_Splitt.Controls.Add(Me.ListBox_Splitt)
        Me.Panel_Splitt.Location = New System.Drawing.Point(1080, 20)
        Me.Panel_Splitt.Name = "Panel_Splitt"
        Me.Panel_Splitt.Size = New System.Drawing.Size(240, 400)
        Me.Panel_Splitt.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Khaki
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Button5.Location = New System.Drawing.Point(195, 71)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(44, 28)
        Me.Button5.TabIndex = 106
        Me.Button5.Tag = ""
        Me.Button5.Text = "5x"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Khaki
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Button4.Location = New System.Drawing.Point(146, 71)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(44, 28)
        Me.Button4.TabIndex = 105
        Me.Button4.Tag = ""
        Me.Button4.Text = "4x"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Khaki
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Button3.Location = New System.Drawing.Point(97, 71)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(44, 28)
        Me.Button3.TabIndex = 104
        Me.Button3.Tag = ""
        Me.Button3.Text = "3x"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Khaki
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Button2.Location = New System.Drawing.Point(48, 71)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(44, 28)
        Me.Button2.TabIndex = 103
        Me.Button2.Tag = ""
        Me.Button2.Text = "2x"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Button1.Location = New System.Drawing.Point(0, 71)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 28)
        Me.Button1.TabIndex = 102
        Me.Button1.Tag = ""
        Me.Button1.Text = "1x"
        '
        'lbl_Summe
        '
        Me.lbl_Summe.BackColor = System.Drawing.Color.White
        Me.lbl_Summe.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular)
        Me.lbl_Summe.ForeColor = System.Drawing.Color.Black
        Me.lbl_Summe.Location = New System.Drawing.Point(-21, 226)
        Me.lbl_Summe.Name = "lbl_Summe"
        Me.lbl_Summe.Size = New System.Drawing.Size(287, 94)
        Me.lbl_Summe.Text = "Label5"
        Me.lbl_Summe.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_Summe.Visible = False
        '
        'button_SummeZeigen
        '
        Me.button_SummeZeigen.BackColor = System.Drawing.Color.GreenYellow
        Me.button_SummeZeigen.Location = New System.Drawing.Point(70, 351)
        Me.button_SummeZeigen.Name = "button_SummeZeigen"
        Me.button_SummeZeigen.Size = New System.Drawing.Size(72, 49)
        Me.button_SummeZeigen.TabIndex = 98
        Me.button_SummeZeigen.Tag = ""
        Me.button_SummeZeigen.Text = "Summe zeigen"
        '
        'btn_tauschen
        '
        Me.btn_tauschen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_tauschen.Location = New System.Drawing.Point(70, 36)
        Me.btn_tauschen.Name = "btn_tauschen"
        Me.btn_tauschen.Size = New System.Drawing.Size(103, 33)
        Me.btn_tauschen.TabIndex = 94
        Me.btn_tauschen.Tag = ""
        Me.btn_tauschen.Text = "< tauschen >"
        '
        'Button_Teilabrechnung
        '
        Me.Button_Teilabrechnung.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Button_Teilabrechnung.Location = New System.Drawing.Point(140, 351)
        Me.Button_Teilabrechnung.Name = "Button_Teilabrechnung"
        Me.Button_Teilabrechnung.Size = New System.Drawing.Size(100, 49)
        Me.Button_Teilabrechnung.TabIndex = 49
        Me.Button_Teilabrechnung.Tag = ""
        Me.Button_Teilabrechnung.Text = "Ansicht abrechnen"
        '
        'Button_abbrechenSplitt
        '
        Me.Button_abbrechenSplitt.BackColor = System.Drawing.Color.Yellow
        Me.Button_abbrechenSplitt.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Button_abbrechenSplitt.Location = New System.Drawing.Point(0, 351)
        Me.Button_abbrechenSplitt.Name = "Button_abbrechenSplitt"
        Me.Button_abbrechenSplitt.Size = New System.Drawing.Size(72, 49)
        Me.Button_abbrechenSplitt.TabIndex = 57
        Me.Button_abbrechenSplitt.Tag = ""
        Me.Button_abbrechenSplitt.Text = "EXIT"
        '
        'ComboBox_quellplatz
        '
        Me.ComboBox_quellplatz.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.ComboBox_quellplatz.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_quellplatz.Items.Add("0")
        Me.ComboBox_quellplatz.Items.Add("1")
        Me.ComboBox_quellplatz.Items.Add("2")
        Me.ComboBox_quellplatz.Items.Add("3")
        Me.ComboBox_quellplatz.Items.Add("4")
        Me.ComboBox_quellplatz.Items.Add("5")
        Me.ComboBox_quellplatz.Items.Add("6")
        Me.ComboBox_quellplatz.Items.Add("7")
        Me.ComboBox_quellplatz.Items.Add("8")
        Me.ComboBox_quellplatz.Items.Add("9")
        Me.ComboBox_quellplatz.Items.Add("10")
        Me.ComboBox_quellplatz.Location = New System.Drawing.Point(0, 36)
        Me.ComboBox_quellplatz.Name = "ComboBox_quellplatz"
        Me.ComboBox_quellplatz.Size = New System.Drawing.Size(64, 33)
        Me.ComboBox_quellplatz.TabIndex = 52
        '
        'ComboBox_Zielplatz
        '
        Me.ComboBox_Zielplatz.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ComboBox_Zielplatz.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_Zielplatz.Items.Add("0")
        Me.ComboBox_Zielplatz.Items.Add("1")
        Me.ComboBox_Zielplatz.Items.Add("2")
        Me.ComboBox_Zielplatz.Items.Add("3")
        Me.ComboBox_Zielplatz.Items.Add("4")
        Me.ComboBox_Zielplatz.Items.Add("5")
        Me.ComboBox_Zielplatz.Items.Add("6")
        Me.ComboBox_Zielplatz.Items.Add("7")
        Me.ComboBox_Zielplatz.Items.Add("8")
        Me.ComboBox_Zielplatz.Items.Add("9")
        Me.ComboBox_Zielplatz.Items.Add("10")
        Me.ComboBox_Zielplatz.Location = New System.Drawing.Point(179, 36)
        Me.ComboBox_Zielplatz.Name = "ComboBox_Zielplatz"
        Me.ComboBox_Zielplatz.Size = New System.Drawing.Size(61, 33)
        Me.ComboBox_Zielplatz.TabIndex = 55
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(179, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.Text = "Zielplatz:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(0, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 20)
        Me.Label7.Text = "Quellplatz:"
        '
        'lbl_SplittTitel
        '
        Me.lbl_SplittTitel.BackColor = System.Drawing.Color.White
        Me.lbl_SplittTitel.ForeColor = System.Drawing.Color.Black
        Me.lbl_SplittTitel.Location = New System.Drawing.Point(0, 0)
        Me.lbl_SplittTitel.Name = "lbl_SplittTitel"
        Me.lbl_SplittTitel.Size = New System.Drawing.Size(240, 20)
        Me.lbl_SplittTitel.Text = "Tisch splitten / Teilabrechnung"
        Me.lbl_SplittTitel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ListBox_Splitt
        '
        Me.ListBox_Splitt.BackColor = System.Drawing.Color.White
        Me.ListBox_Splitt.Font = New System.Drawing.Font("Courier New", 14.0!, System.Drawing.FontStyle.Regular)
        Me.ListBox_Splitt.Location = New System.Drawing.Point(0, 100)
        Me.ListBox_Splitt.Name = "ListBox_Splitt"
        Me.ListBox_Splitt.Size = New System.Drawing.Size(240, 275)
        Me.ListBox_Splitt.TabIndex = 83
        '
        'Panel_Fernabruf
        '
        Me.Panel_Fernabruf.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel_Fernabruf.Controls.Add(Me.btn_annoncieren)
        Me.Panel_Fernabruf.Controls.Add(Me.btn_Fernabrufexit)
        Me.Panel_Fernabruf.Controls.Add(Me.Label_Abruf)
        Me.Panel_Fernabruf.Controls.Add(Me.ListBox_Fernabruf)
        Me.Panel_Fernabruf.Location = New System.Drawing.Point(1352, 20)
        Me.Panel_Fernabruf.Name = "Panel_Fernabruf"
        Me.Panel_Fernabruf.Size = New System.Drawing.Size(240, 400)
        Me.Panel_Fernabruf.Visible = False
        '
        'btn_annoncieren
        '
        Me.btn_annoncieren.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_annoncieren.Location = New System.Drawing.Point(70, 340)
        Me.btn_annoncieren.Name = "btn_annoncieren"
        Me.btn_annoncieren.Size = New System.Drawing.Size(170, 60)
        Me.btn_annoncieren.TabIndex = 49
        Me.btn_annoncieren.Tag = ""
        Me.btn_annoncieren.Text = "# annoncieren"
        '
        'btn_Fernabrufexit
        '
        Me.btn_Fernabrufexit.BackColor = System.Drawing.Color.Yellow
        Me.btn_Fernabrufexit.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Fernabrufexit.Location = New System.Drawing.Point(0, 340)
        Me.btn_Fernabrufexit.Name = "btn_Fernabrufexit"
        Me.btn_Fernabrufexit.Size = New System.Drawing.Size(72, 60)
        Me.btn_Fernabrufexit.TabIndex = 57
        Me.btn_Fernabrufexit.Tag = ""
        Me.btn_Fernabrufexit.Text = "EXIT"
        '
        'Label_Abruf
        '
        Me.Label_Abruf.BackColor = System.Drawing.Color.YellowGreen
        Me.Label_Abruf.ForeColor = System.Drawing.Color.Black
        Me.Label_Abruf.Location = New System.Drawing.Point(0, 0)
        Me.Label_Abruf.Name = "Label_Abruf"
        Me.Label_Abruf.Size = New System.Drawing.Size(240, 20)
        Me.Label_Abruf.Text = "Ferndisplay Tisch 11 abrufen"
        Me.Label_Abruf.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ListBox_Fernabruf
        '
        Me.ListBox_Fernabruf.BackColor = System.Drawing.Color.White
        Me.ListBox_Fernabruf.Font = New System.Drawing.Font("Courier New", 14.0!, System.Drawing.FontStyle.Regular)
        Me.ListBox_Fernabruf.Location = New System.Drawing.Point(0, 20)
        Me.ListBox_Fernabruf.Name = "ListBox_Fernabruf"
        Me.ListBox_Fernabruf.Size = New System.Drawing.Size(240, 338)
        Me.ListBox_Fernabruf.TabIndex = 83
        '
        'Panel_Inputbox
        '
        Me.Panel_Inputbox.BackColor = System.Drawing.Color.White
        Me.Panel_Inputbox.Controls.Add(Me.btn_Tastatur)
        Me.Panel_Inputbox.Controls.Add(Me.btn_plusmenge)
        Me.Panel_Inputbox.Controls.Add(Me.btn_minusmenge)
        Me.Panel_Inputbox.Controls.Add(Me.lbl_preiseingeben)
        Me.Panel_Inputbox.Controls.Add(Me.btn_preisabbruch)
        Me.Panel_Inputbox.Controls.Add(Me.btn_preisok)
        Me.Panel_Inputbox.Controls.Add(Me.TextBox_preis)
        Me.Panel_Inputbox.Controls.Add(Me.lbl_preiseingabe)
        Me.Panel_Inputbox.Location = New System.Drawing.Point(362, 16)
        Me.Panel_Inputbox.Name = "Panel_Inputbox"
        Me.Panel_Inputbox.Size = New System.Drawing.Size(240, 306)
        Me.Panel_Inputbox.Visible = False
        '
        'btn_Tastatur
        '
        Me.btn_Tastatur.BackColor = System.Drawing.Color.Yellow
        Me.btn_Tastatur.Location = New System.Drawing.Point(42, 216)
        Me.btn_Tastatur.Name = "btn_Tastatur"
        Me.btn_Tastatur.Size = New System.Drawing.Size(156, 44)
        Me.btn_Tastatur.TabIndex = 65
        Me.btn_Tastatur.Tag = ""
        Me.btn_Tastatur.Text = "Tastatur einblenden"
        '
        'btn_plusmenge
        '
        Me.btn_plusmenge.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_plusmenge.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular)
        Me.btn_plusmenge.Location = New System.Drawing.Point(183, 74)
        Me.btn_plusmenge.Name = "btn_plusmenge"
        Me.btn_plusmenge.Size = New System.Drawing.Size(54, 64)
        Me.btn_plusmenge.TabIndex = 62
        Me.btn_plusmenge.Tag = ""
        Me.btn_plusmenge.Text = "+"
        '
        'btn_minusmenge
        '
        Me.btn_minusmenge.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_minusmenge.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular)
        Me.btn_minusmenge.Location = New System.Drawing.Point(126, 74)
        Me.btn_minusmenge.Name = "btn_minusmenge"
        Me.btn_minusmenge.Size = New System.Drawing.Size(54, 64)
        Me.btn_minusmenge.TabIndex = 61
        Me.btn_minusmenge.Tag = ""
        Me.btn_minusmenge.Text = "-"
        '
        'lbl_preiseingeben
        '
        Me.lbl_preiseingeben.BackColor = System.Drawing.Color.White
        Me.lbl_preiseingeben.ForeColor = System.Drawing.Color.Black
        Me.lbl_preiseingeben.Location = New System.Drawing.Point(0, 0)
        Me.lbl_preiseingeben.Name = "lbl_preiseingeben"
        Me.lbl_preiseingeben.Size = New System.Drawing.Size(240, 20)
        Me.lbl_preiseingeben.Text = "Preis eingeben ..."
        Me.lbl_preiseingeben.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_preisabbruch
        '
        Me.btn_preisabbruch.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_preisabbruch.ForeColor = System.Drawing.Color.White
        Me.btn_preisabbruch.Location = New System.Drawing.Point(126, 144)
        Me.btn_preisabbruch.Name = "btn_preisabbruch"
        Me.btn_preisabbruch.Size = New System.Drawing.Size(111, 44)
        Me.btn_preisabbruch.TabIndex = 59
        Me.btn_preisabbruch.Tag = ""
        Me.btn_preisabbruch.Text = "Abbruch"
        '
        'btn_preisok
        '
        Me.btn_preisok.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_preisok.Location = New System.Drawing.Point(3, 144)
        Me.btn_preisok.Name = "btn_preisok"
        Me.btn_preisok.Size = New System.Drawing.Size(114, 44)
        Me.btn_preisok.TabIndex = 58
        Me.btn_preisok.Tag = ""
        Me.btn_preisok.Text = "Ok"
        '
        'TextBox_preis
        '
        Me.TextBox_preis.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox_preis.Location = New System.Drawing.Point(3, 103)
        Me.TextBox_preis.Name = "TextBox_preis"
        Me.TextBox_preis.Size = New System.Drawing.Size(114, 35)
        Me.TextBox_preis.TabIndex = 1
        Me.TextBox_preis.Text = "0,00"
        '
        'lbl_preiseingabe
        '
        Me.lbl_preiseingabe.Location = New System.Drawing.Point(3, 31)
        Me.lbl_preiseingabe.Name = "lbl_preiseingabe"
        Me.lbl_preiseingabe.Size = New System.Drawing.Size(235, 69)
        Me.lbl_preiseingabe.Text = "Normalpreis:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aktueller Preis:"
        '
        'btn_Plus
        '
        Me.btn_Plus.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Plus.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Plus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Plus.Location = New System.Drawing.Point(191, 354)
        Me.btn_Plus.Name = "btn_Plus"
        Me.btn_Plus.Size = New System.Drawing.Size(49, 45)
        Me.btn_Plus.TabIndex = 85
        Me.btn_Plus.Tag = ""
        Me.btn_Plus.Text = "+"
        '
        'Panel_handschriftlich
        '
        Me.Panel_handschriftlich.BackColor = System.Drawing.Color.White
        Me.Panel_handschriftlich.Controls.Add(Me.btn_HandschriftlichSpeichern)
        Me.Panel_handschriftlich.Controls.Add(Me.btn_BildschirmLoeschen)
        Me.Panel_handschriftlich.Controls.Add(Me.btn_HandschriftlichAbbrechen)
        Me.Panel_handschriftlich.Location = New System.Drawing.Point(1613, 31)
        Me.Panel_handschriftlich.Name = "Panel_handschriftlich"
        Me.Panel_handschriftlich.Size = New System.Drawing.Size(249, 400)
        Me.Panel_handschriftlich.Visible = False
        '
        'btn_HandschriftlichSpeichern
        '
        Me.btn_HandschriftlichSpeichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_HandschriftlichSpeichern.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_HandschriftlichSpeichern.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_HandschriftlichSpeichern.Location = New System.Drawing.Point(162, 356)
        Me.btn_HandschriftlichSpeichern.Name = "btn_HandschriftlichSpeichern"
        Me.btn_HandschriftlichSpeichern.Size = New System.Drawing.Size(87, 44)
        Me.btn_HandschriftlichSpeichern.TabIndex = 76
        Me.btn_HandschriftlichSpeichern.Tag = ""
        Me.btn_HandschriftlichSpeichern.Text = "speichern"
        '
        'btn_BildschirmLoeschen
        '
        Me.btn_BildschirmLoeschen.BackColor = System.Drawing.Color.Yellow
        Me.btn_BildschirmLoeschen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_BildschirmLoeschen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_BildschirmLoeschen.Location = New System.Drawing.Point(81, 356)
        Me.btn_BildschirmLoeschen.Name = "btn_BildschirmLoeschen"
        Me.btn_BildschirmLoeschen.Size = New System.Drawing.Size(82, 44)
        Me.btn_BildschirmLoeschen.TabIndex = 78
        Me.btn_BildschirmLoeschen.Tag = ""
        Me.btn_BildschirmLoeschen.Text = "löschen"
        '
        'btn_HandschriftlichAbbrechen
        '
        Me.btn_HandschriftlichAbbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_HandschriftlichAbbrechen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_HandschriftlichAbbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_HandschriftlichAbbrechen.Location = New System.Drawing.Point(0, 356)
        Me.btn_HandschriftlichAbbrechen.Name = "btn_HandschriftlichAbbrechen"
        Me.btn_HandschriftlichAbbrechen.Size = New System.Drawing.Size(82, 44)
        Me.btn_HandschriftlichAbbrechen.TabIndex = 77
        Me.btn_HandschriftlichAbbrechen.Tag = ""
        Me.btn_HandschriftlichAbbrechen.Text = "abbrechen"
        '
        'Panel_Allergiker
        '
        Me.Panel_Allergiker.BackColor = System.Drawing.Color.White
        Me.Panel_Allergiker.Controls.Add(Me.ComboBox_Allergiker2)
        Me.Panel_Allergiker.Controls.Add(Me.ComboBox_Allergiker1)
        Me.Panel_Allergiker.Controls.Add(Me.Label5)
        Me.Panel_Allergiker.Controls.Add(Me.btn_allergikerAbbrechen)
        Me.Panel_Allergiker.Controls.Add(Me.ListBox_Allergiker)
        Me.Panel_Allergiker.Location = New System.Drawing.Point(1914, 14)
        Me.Panel_Allergiker.Name = "Panel_Allergiker"
        Me.Panel_Allergiker.Size = New System.Drawing.Size(240, 400)
        Me.Panel_Allergiker.Visible = False
        '
        'ComboBox_Allergiker2
        '
        Me.ComboBox_Allergiker2.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_Allergiker2.Location = New System.Drawing.Point(0, 49)
        Me.ComboBox_Allergiker2.Name = "ComboBox_Allergiker2"
        Me.ComboBox_Allergiker2.Size = New System.Drawing.Size(240, 33)
        Me.ComboBox_Allergiker2.TabIndex = 81
        '
        'ComboBox_Allergiker1
        '
        Me.ComboBox_Allergiker1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_Allergiker1.Location = New System.Drawing.Point(0, 17)
        Me.ComboBox_Allergiker1.Name = "ComboBox_Allergiker1"
        Me.ComboBox_Allergiker1.Size = New System.Drawing.Size(240, 33)
        Me.ComboBox_Allergiker1.TabIndex = 79
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(3, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(243, 20)
        Me.Label5.Text = "Wählen Sie auszuschließende Allergene:"
        '
        'btn_allergikerAbbrechen
        '
        Me.btn_allergikerAbbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_allergikerAbbrechen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_allergikerAbbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_allergikerAbbrechen.Location = New System.Drawing.Point(0, 356)
        Me.btn_allergikerAbbrechen.Name = "btn_allergikerAbbrechen"
        Me.btn_allergikerAbbrechen.Size = New System.Drawing.Size(240, 44)
        Me.btn_allergikerAbbrechen.TabIndex = 77
        Me.btn_allergikerAbbrechen.Tag = ""
        Me.btn_allergikerAbbrechen.Text = "abbrechen"
        '
        'ListBox_Allergiker
        '
        Me.ListBox_Allergiker.BackColor = System.Drawing.Color.White
        Me.ListBox_Allergiker.Font = New System.Drawing.Font("Courier New", 14.0!, System.Drawing.FontStyle.Regular)
        Me.ListBox_Allergiker.Location = New System.Drawing.Point(0, 81)
        Me.ListBox_Allergiker.Name = "ListBox_Allergiker"
        Me.ListBox_Allergiker.Size = New System.Drawing.Size(240, 296)
        Me.ListBox_Allergiker.TabIndex = 84
        '
        'Panel_Barcode
        '
        Me.Panel_Barcode.BackColor = System.Drawing.Color.White
        Me.Panel_Barcode.Controls.Add(Me.PictureBox1)
        Me.Panel_Barcode.Controls.Add(Me.Label9)
        Me.Panel_Barcode.Controls.Add(Me.Button_BarcodeSchliessen)
        Me.Panel_Barcode.Controls.Add(Me.textbox_Barcode)
        Me.Panel_Barcode.Controls.Add(Me.Label8)
        Me.Panel_Barcode.Location = New System.Drawing.Point(14, 267)
        Me.Panel_Barcode.Name = "Panel_Barcode"
        Me.Panel_Barcode.Size = New System.Drawing.Size(247, 202)
        Me.Panel_Barcode.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 34)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(46, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(183, 20)
        Me.Label9.Text = "BARCODE SCANNEN"
        '
        'Button_BarcodeSchliessen
        '
        Me.Button_BarcodeSchliessen.BackColor = System.Drawing.Color.YellowGreen
        Me.Button_BarcodeSchliessen.Location = New System.Drawing.Point(3, 228)
        Me.Button_BarcodeSchliessen.Name = "Button_BarcodeSchliessen"
        Me.Button_BarcodeSchliessen.Size = New System.Drawing.Size(230, 28)
        Me.Button_BarcodeSchliessen.TabIndex = 53
        Me.Button_BarcodeSchliessen.Tag = ""
        Me.Button_BarcodeSchliessen.Text = "Barcodescanner beenden"
        '
        'textbox_Barcode
        '
        Me.textbox_Barcode.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.textbox_Barcode.Location = New System.Drawing.Point(3, 47)
        Me.textbox_Barcode.Name = "textbox_Barcode"
        Me.textbox_Barcode.Size = New System.Drawing.Size(230, 26)
        Me.textbox_Barcode.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(46, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(183, 20)
        Me.Label8.Text = "Scannen Sie jetzt den Barcode"
        '
        'frm_buchen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(2240, 500)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel_Barcode)
        Me.Controls.Add(Me.Panel_Allergiker)
        Me.Controls.Add(Me.Panel_handschriftlich)
        Me.Controls.Add(Me.Panel_Inputbox)
        Me.Controls.Add(Me.Panel_Fernabruf)
        Me.Controls.Add(Me.Panel_Aenderungen)
        Me.Controls.Add(Me.Panel_Splitt)
        Me.Controls.Add(Me.Panel_menue)
        Me.Controls.Add(Me.Panel_Sitzplatz)
        Me.Controls.Add(Me.Panel_Touchtasten)
        Me.Controls.Add(Me.btn_menue)
        Me.Controls.Add(Me.Panel_titel)
        Me.Controls.Add(Me.ListBox_Buchung)
        Me.Controls.Add(Me.ListBox_Artikel)
        Me.Controls.Add(Me.btn_Plus)
        Me.Controls.Add(Me.btn_Storno)
        Me.Controls.Add(Me.btn_modifikation)
        Me.Controls.Add(Me.btn_Tastenansicht)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frm_buchen"
        Me.Tag = "frm_buchen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_menue.ResumeLayout(False)
        Me.Panel_titel.ResumeLayout(False)
        Me.Panel_Touchtasten.ResumeLayout(False)
        Me.Panel_Sitzplatz.ResumeLayout(False)
        Me.Panel_Aenderungen.ResumeLayout(False)
        Me.Panel_Splitt.ResumeLayout(False)
        Me.Panel_Fernabruf.ResumeLayout(False)
        Me.Panel_Inputbox.ResumeLayout(False)
        Me.Panel_handschriftlich.ResumeLayout(False)
        Me.Panel_Allergiker.ResumeLayout(False)
        Me.Panel_Barcode.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
