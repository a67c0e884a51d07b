<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Kundenimport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Kundenimport))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.btn_entfernen = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_import = New System.Windows.Forms.Button()
        Me.btn_zuordnen = New System.Windows.Forms.Button()
        Me.ComboBox_Datensatz = New System.Windows.Forms.ComboBox()
        Me.CheckBox_anfuegen = New System.Windows.Forms.CheckBox()
        Me.btn_stopp = New System.Windows.Forms.Button()
        Me.CheckBox_dupletten = New System.Windows.Forms.CheckBox()
        Me.lbl_zuordnung = New System.Windows.Forms.Label()
        Me.lbl_spalten = New System.Windows.Forms.Label()
        Me.lbl_zeilen = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lbl_Trennzeichen = New System.Windows.Forms.Label()
        Me.btn_Testimport = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_CSVDatei = New System.Windows.Forms.TextBox()
        Me.btn_CSVDateiAuswaehlen = New System.Windows.Forms.Button()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.lbl_status = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(657, 474)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(275, 23)
        Me.ProgressBar1.TabIndex = 140
        Me.ProgressBar1.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.Enabled = False
        Me.ListBox3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 19
        Me.ListBox3.Location = New System.Drawing.Point(335, 376)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(304, 251)
        Me.ListBox3.TabIndex = 136
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 19
        Me.ListBox2.Location = New System.Drawing.Point(17, 376)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(304, 251)
        Me.ListBox2.TabIndex = 128
        '
        'btn_entfernen
        '
        Me.btn_entfernen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_entfernen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_entfernen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_entfernen.ForeColor = System.Drawing.Color.White
        Me.btn_entfernen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_entfernen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_entfernen.Location = New System.Drawing.Point(790, 409)
        Me.btn_entfernen.Name = "btn_entfernen"
        Me.btn_entfernen.Size = New System.Drawing.Size(197, 35)
        Me.btn_entfernen.TabIndex = 139
        Me.btn_entfernen.Text = " Zuordnung entfernen"
        Me.btn_entfernen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_entfernen.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(331, 354)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 19)
        Me.Label3.TabIndex = 138
        Me.Label3.Text = "Datenbankfeld:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(13, 354)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 19)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Importdatensatz:"
        '
        'btn_import
        '
        Me.btn_import.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_import.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_import.ForeColor = System.Drawing.Color.Black
        Me.btn_import.Location = New System.Drawing.Point(657, 572)
        Me.btn_import.Name = "btn_import"
        Me.btn_import.Size = New System.Drawing.Size(330, 55)
        Me.btn_import.TabIndex = 29
        Me.btn_import.Text = "Kundendaten importieren"
        Me.btn_import.UseVisualStyleBackColor = False
        '
        'btn_zuordnen
        '
        Me.btn_zuordnen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_zuordnen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_zuordnen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_zuordnen.ForeColor = System.Drawing.Color.Black
        Me.btn_zuordnen.Location = New System.Drawing.Point(657, 409)
        Me.btn_zuordnen.Name = "btn_zuordnen"
        Me.btn_zuordnen.Size = New System.Drawing.Size(127, 35)
        Me.btn_zuordnen.TabIndex = 135
        Me.btn_zuordnen.Text = "zuordnen"
        Me.btn_zuordnen.UseVisualStyleBackColor = False
        '
        'ComboBox_Datensatz
        '
        Me.ComboBox_Datensatz.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Datensatz.FormattingEnabled = True
        Me.ComboBox_Datensatz.Items.AddRange(New Object() {"", "Kundennummer", "Anrede", "Titel", "Firma", "Vorname", "Nachname", "Land", "Plz", "Ort", "Adresse", "LLand", "LOrt", "LAdresse", "Telefon1", "Telefon2", "Email", "UID", "Freifeld"})
        Me.ComboBox_Datensatz.Location = New System.Drawing.Point(657, 376)
        Me.ComboBox_Datensatz.Name = "ComboBox_Datensatz"
        Me.ComboBox_Datensatz.Size = New System.Drawing.Size(330, 27)
        Me.ComboBox_Datensatz.TabIndex = 134
        '
        'CheckBox_anfuegen
        '
        Me.CheckBox_anfuegen.AutoSize = True
        Me.CheckBox_anfuegen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_anfuegen.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_anfuegen.Location = New System.Drawing.Point(657, 516)
        Me.CheckBox_anfuegen.Name = "CheckBox_anfuegen"
        Me.CheckBox_anfuegen.Size = New System.Drawing.Size(171, 23)
        Me.CheckBox_anfuegen.TabIndex = 145
        Me.CheckBox_anfuegen.Text = "Kundendaten anfügen*"
        Me.CheckBox_anfuegen.UseVisualStyleBackColor = True
        '
        'btn_stopp
        '
        Me.btn_stopp.BackColor = System.Drawing.Color.White
        Me.btn_stopp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_stopp.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_stopp.Image = My.Resources.Resources.abbruch_12
        Me.btn_stopp.Location = New System.Drawing.Point(949, 472)
        Me.btn_stopp.Name = "btn_stopp"
        Me.btn_stopp.Size = New System.Drawing.Size(38, 35)
        Me.btn_stopp.TabIndex = 142
        Me.btn_stopp.UseVisualStyleBackColor = False
        Me.btn_stopp.Visible = False
        '
        'CheckBox_dupletten
        '
        Me.CheckBox_dupletten.AutoSize = True
        Me.CheckBox_dupletten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_dupletten.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_dupletten.Location = New System.Drawing.Point(657, 542)
        Me.CheckBox_dupletten.Name = "CheckBox_dupletten"
        Me.CheckBox_dupletten.Size = New System.Drawing.Size(139, 23)
        Me.CheckBox_dupletten.TabIndex = 144
        Me.CheckBox_dupletten.Text = "Duplettenprüfung"
        Me.CheckBox_dupletten.UseVisualStyleBackColor = True
        '
        'lbl_zuordnung
        '
        Me.lbl_zuordnung.AutoSize = True
        Me.lbl_zuordnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_zuordnung.ForeColor = System.Drawing.Color.Black
        Me.lbl_zuordnung.Location = New System.Drawing.Point(653, 354)
        Me.lbl_zuordnung.Name = "lbl_zuordnung"
        Me.lbl_zuordnung.Size = New System.Drawing.Size(240, 19)
        Me.lbl_zuordnung.TabIndex = 133
        Me.lbl_zuordnung.Text = "Datenbankfeld zu Importdatensatz xy"
        '
        'lbl_spalten
        '
        Me.lbl_spalten.AutoSize = True
        Me.lbl_spalten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_spalten.ForeColor = System.Drawing.Color.Black
        Me.lbl_spalten.Location = New System.Drawing.Point(15, 283)
        Me.lbl_spalten.Name = "lbl_spalten"
        Me.lbl_spalten.Size = New System.Drawing.Size(103, 19)
        Me.lbl_spalten.TabIndex = 142
        Me.lbl_spalten.Text = "Anzahl Spalten:"
        '
        'lbl_zeilen
        '
        Me.lbl_zeilen.AutoSize = True
        Me.lbl_zeilen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_zeilen.ForeColor = System.Drawing.Color.Black
        Me.lbl_zeilen.Location = New System.Drawing.Point(173, 283)
        Me.lbl_zeilen.Name = "lbl_zeilen"
        Me.lbl_zeilen.Size = New System.Drawing.Size(93, 19)
        Me.lbl_zeilen.TabIndex = 141
        Me.lbl_zeilen.Text = "Anzahl Zeilen:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lbl_Trennzeichen
        '
        Me.lbl_Trennzeichen.AutoSize = True
        Me.lbl_Trennzeichen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Trennzeichen.ForeColor = System.Drawing.Color.Black
        Me.lbl_Trennzeichen.Location = New System.Drawing.Point(371, 283)
        Me.lbl_Trennzeichen.Name = "lbl_Trennzeichen"
        Me.lbl_Trennzeichen.Size = New System.Drawing.Size(236, 19)
        Me.lbl_Trennzeichen.TabIndex = 140
        Me.lbl_Trennzeichen.Text = "Trennzeichen für CSV-Exportdateien:"
        '
        'btn_Testimport
        '
        Me.btn_Testimport.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Testimport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Testimport.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Testimport.ForeColor = System.Drawing.Color.Black
        Me.btn_Testimport.Image = My.Resources.Resources.emailabrufen
        Me.btn_Testimport.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Testimport.Location = New System.Drawing.Point(335, 98)
        Me.btn_Testimport.Name = "btn_Testimport"
        Me.btn_Testimport.Size = New System.Drawing.Size(272, 35)
        Me.btn_Testimport.TabIndex = 138
        Me.btn_Testimport.Text = " 2. Datei verarbeiten"
        Me.btn_Testimport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Testimport.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(13, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 19)
        Me.Label15.TabIndex = 137
        Me.Label15.Text = "CSV-Datei:"
        '
        'TextBox_CSVDatei
        '
        Me.TextBox_CSVDatei.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_CSVDatei.Location = New System.Drawing.Point(118, 68)
        Me.TextBox_CSVDatei.Name = "TextBox_CSVDatei"
        Me.TextBox_CSVDatei.Size = New System.Drawing.Size(493, 24)
        Me.TextBox_CSVDatei.TabIndex = 136
        '
        'btn_CSVDateiAuswaehlen
        '
        Me.btn_CSVDateiAuswaehlen.BackColor = System.Drawing.Color.White
        Me.btn_CSVDateiAuswaehlen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CSVDateiAuswaehlen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_CSVDateiAuswaehlen.ForeColor = System.Drawing.Color.Black
        Me.btn_CSVDateiAuswaehlen.Location = New System.Drawing.Point(118, 98)
        Me.btn_CSVDateiAuswaehlen.Name = "btn_CSVDateiAuswaehlen"
        Me.btn_CSVDateiAuswaehlen.Size = New System.Drawing.Size(211, 35)
        Me.btn_CSVDateiAuswaehlen.TabIndex = 135
        Me.btn_CSVDateiAuswaehlen.Text = "1. CSV-Datei auswählen"
        Me.btn_CSVDateiAuswaehlen.UseVisualStyleBackColor = False
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.ForeColor = System.Drawing.Color.Black
        Me.btn_schließen.Location = New System.Drawing.Point(764, 653)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(223, 35)
        Me.btn_schließen.TabIndex = 28
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 19
        Me.ListBox1.Location = New System.Drawing.Point(17, 139)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(970, 137)
        Me.ListBox1.TabIndex = 139
        '
        'lbl_status
        '
        Me.lbl_status.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_status.Location = New System.Drawing.Point(15, 641)
        Me.lbl_status.Name = "lbl_status"
        Me.lbl_status.Size = New System.Drawing.Size(624, 22)
        Me.lbl_status.TabIndex = 141
        Me.lbl_status.Text = "lbl_status"
        Me.lbl_status.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_status.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(349, 28)
        Me.Label4.TabIndex = 188
        Me.Label4.Text = "Kundenimport aus CSV-Dateien"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(749, 14)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 187
        Me.pic_bonitflexX.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(15, 682)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(318, 19)
        Me.Label2.TabIndex = 189
        Me.Label2.Text = "* vorhandene Kundendaten werden nicht gelöscht"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 28)
        Me.Label5.TabIndex = 193
        Me.Label5.Text = "Quelle"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 318)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(212, 28)
        Me.Label6.TabIndex = 194
        Me.Label6.Text = "Datenfeld-Routing"
        '
        'frm_Kundenimport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 710)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbl_status)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox_anfuegen)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_stopp)
        Me.Controls.Add(Me.lbl_zuordnung)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.CheckBox_dupletten)
        Me.Controls.Add(Me.lbl_spalten)
        Me.Controls.Add(Me.ComboBox_Datensatz)
        Me.Controls.Add(Me.lbl_zeilen)
        Me.Controls.Add(Me.btn_zuordnen)
        Me.Controls.Add(Me.lbl_Trennzeichen)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btn_Testimport)
        Me.Controls.Add(Me.btn_import)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.TextBox_CSVDatei)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_CSVDateiAuswaehlen)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.btn_entfernen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Kundenimport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Kundenimport"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_stopp As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents btn_entfernen As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btn_import As Button
    Friend WithEvents btn_zuordnen As Button
    Friend WithEvents ComboBox_Datensatz As ComboBox
    Friend WithEvents lbl_zuordnung As Label
    Friend WithEvents lbl_spalten As Label
    Friend WithEvents lbl_zeilen As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents lbl_Trennzeichen As Label
    Friend WithEvents btn_Testimport As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBox_CSVDatei As TextBox
    Friend WithEvents btn_CSVDateiAuswaehlen As Button
    Friend WithEvents btn_schließen As Button
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents CheckBox_anfuegen As CheckBox
    Friend WithEvents CheckBox_dupletten As CheckBox
    Friend WithEvents lbl_status As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
End Class
