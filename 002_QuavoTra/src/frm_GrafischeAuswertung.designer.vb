<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_GrafischeAuswertung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_GrafischeAuswertung))
        Me.Chart_Umsatz = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.btn_Jahresuebersicht = New System.Windows.Forms.Button()
        Me.btn_Monatsuebersicht = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Panel_Artikelstatistik = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_AuswertungsErloes = New System.Windows.Forms.Label()
        Me.Label_AuswertungsUmsatz = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_firmenuebersichttitel = New System.Windows.Forms.Label()
        Me.PictureBox_ChartAktualisieren = New System.Windows.Forms.PictureBox()
        Me.Button_Artikelstatistik = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox_ArtikelPlus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_ArtikelMinus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_MonatPlus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_MonatMinus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_JahrPlus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_JahrMinus = New System.Windows.Forms.PictureBox()
        Me.Label_NochNichtsGebucht = New System.Windows.Forms.Label()
        Me.Panel_Progressbar = New System.Windows.Forms.Panel()
        CType(Me.Chart_Umsatz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Artikelstatistik.SuspendLayout()
        CType(Me.PictureBox_ChartAktualisieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtikelPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtikelMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_MonatPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_MonatMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_JahrPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_JahrMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart_Umsatz
        '
        ChartArea1.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Months
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.MajorTickMark.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.Name = "ChartArea1"
        Me.Chart_Umsatz.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.Name = "Legend1"
        Legend1.Title = "Auswertung"
        Me.Chart_Umsatz.Legends.Add(Legend1)
        Me.Chart_Umsatz.Location = New System.Drawing.Point(3, 129)
        Me.Chart_Umsatz.Name = "Chart_Umsatz"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart_Umsatz.Series.Add(Series1)
        Me.Chart_Umsatz.Size = New System.Drawing.Size(1006, 550)
        Me.Chart_Umsatz.TabIndex = 0
        Me.Chart_Umsatz.Text = "Umsatzauswertung"
        Me.Chart_Umsatz.Visible = False
        '
        'btn_speichern
        '
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.Location = New System.Drawing.Point(464, 675)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(186, 35)
        Me.btn_speichern.TabIndex = 14
        Me.btn_speichern.Text = "Diagramm speichern ..."
        Me.btn_speichern.UseVisualStyleBackColor = True
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(825, 675)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(165, 35)
        Me.btn_schließen.TabIndex = 13
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'btn_Jahresuebersicht
        '
        Me.btn_Jahresuebersicht.BackColor = System.Drawing.Color.White
        Me.btn_Jahresuebersicht.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Jahresuebersicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Jahresuebersicht.Location = New System.Drawing.Point(391, 12)
        Me.btn_Jahresuebersicht.Name = "btn_Jahresuebersicht"
        Me.btn_Jahresuebersicht.Size = New System.Drawing.Size(302, 35)
        Me.btn_Jahresuebersicht.TabIndex = 109
        Me.btn_Jahresuebersicht.Text = "Jahresübersicht"
        Me.btn_Jahresuebersicht.UseVisualStyleBackColor = False
        '
        'btn_Monatsuebersicht
        '
        Me.btn_Monatsuebersicht.BackColor = System.Drawing.Color.White
        Me.btn_Monatsuebersicht.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Monatsuebersicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Monatsuebersicht.ForeColor = System.Drawing.Color.Black
        Me.btn_Monatsuebersicht.Location = New System.Drawing.Point(391, 50)
        Me.btn_Monatsuebersicht.Name = "btn_Monatsuebersicht"
        Me.btn_Monatsuebersicht.Size = New System.Drawing.Size(302, 35)
        Me.btn_Monatsuebersicht.TabIndex = 114
        Me.btn_Monatsuebersicht.Text = "Monatsübersicht"
        Me.btn_Monatsuebersicht.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd. MMMM yyyy"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(121, 99)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 24)
        Me.DateTimePicker1.TabIndex = 115
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Datenbank.FormattingEnabled = True
        Me.ComboBox_Datenbank.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(121, 68)
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(200, 27)
        Me.ComboBox_Datenbank.TabIndex = 116
        Me.ComboBox_Datenbank.Text = "Umsaetze.bfp"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(19, 71)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 19)
        Me.Label13.TabIndex = 117
        Me.Label13.Text = "Datenbank:"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(22, 675)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 183
        Me.pic_bonitflexX.TabStop = False
        '
        'Panel_Artikelstatistik
        '
        Me.Panel_Artikelstatistik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Artikelstatistik.Controls.Add(Me.Label1)
        Me.Panel_Artikelstatistik.Controls.Add(Me.Label_AuswertungsErloes)
        Me.Panel_Artikelstatistik.Controls.Add(Me.Label_AuswertungsUmsatz)
        Me.Panel_Artikelstatistik.Controls.Add(Me.Label6)
        Me.Panel_Artikelstatistik.Controls.Add(Me.Label4)
        Me.Panel_Artikelstatistik.Controls.Add(Me.lbl_firmenuebersichttitel)
        Me.Panel_Artikelstatistik.Controls.Add(Me.PictureBox_ChartAktualisieren)
        Me.Panel_Artikelstatistik.Location = New System.Drawing.Point(791, 12)
        Me.Panel_Artikelstatistik.Name = "Panel_Artikelstatistik"
        Me.Panel_Artikelstatistik.Size = New System.Drawing.Size(199, 111)
        Me.Panel_Artikelstatistik.TabIndex = 208
        Me.Panel_Artikelstatistik.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(42, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 19)
        Me.Label1.TabIndex = 211
        Me.Label1.Text = "(Tagessummen)"
        '
        'Label_AuswertungsErloes
        '
        Me.Label_AuswertungsErloes.BackColor = System.Drawing.Color.OrangeRed
        Me.Label_AuswertungsErloes.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_AuswertungsErloes.ForeColor = System.Drawing.Color.White
        Me.Label_AuswertungsErloes.Location = New System.Drawing.Point(119, 54)
        Me.Label_AuswertungsErloes.Name = "Label_AuswertungsErloes"
        Me.Label_AuswertungsErloes.Size = New System.Drawing.Size(69, 19)
        Me.Label_AuswertungsErloes.TabIndex = 209
        Me.Label_AuswertungsErloes.Text = "99.999,99"
        Me.Label_AuswertungsErloes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_AuswertungsUmsatz
        '
        Me.Label_AuswertungsUmsatz.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_AuswertungsUmsatz.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_AuswertungsUmsatz.ForeColor = System.Drawing.Color.White
        Me.Label_AuswertungsUmsatz.Location = New System.Drawing.Point(119, 30)
        Me.Label_AuswertungsUmsatz.Name = "Label_AuswertungsUmsatz"
        Me.Label_AuswertungsUmsatz.Size = New System.Drawing.Size(69, 19)
        Me.Label_AuswertungsUmsatz.TabIndex = 208
        Me.Label_AuswertungsUmsatz.Text = "99.999,99"
        Me.Label_AuswertungsUmsatz.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(8, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 19)
        Me.Label6.TabIndex = 207
        Me.Label6.Text = "Gesamterlös:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(8, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 19)
        Me.Label4.TabIndex = 206
        Me.Label4.Text = "Gesamtumsatz:"
        '
        'lbl_firmenuebersichttitel
        '
        Me.lbl_firmenuebersichttitel.AutoSize = True
        Me.lbl_firmenuebersichttitel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_firmenuebersichttitel.Location = New System.Drawing.Point(8, 4)
        Me.lbl_firmenuebersichttitel.Name = "lbl_firmenuebersichttitel"
        Me.lbl_firmenuebersichttitel.Size = New System.Drawing.Size(160, 19)
        Me.lbl_firmenuebersichttitel.TabIndex = 205
        Me.lbl_firmenuebersichttitel.Text = "Top Artikel 06.04.2021"
        '
        'PictureBox_ChartAktualisieren
        '
        Me.PictureBox_ChartAktualisieren.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.PictureBox_ChartAktualisieren.Location = New System.Drawing.Point(170, 4)
        Me.PictureBox_ChartAktualisieren.Name = "PictureBox_ChartAktualisieren"
        Me.PictureBox_ChartAktualisieren.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_ChartAktualisieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_ChartAktualisieren.TabIndex = 204
        Me.PictureBox_ChartAktualisieren.TabStop = False
        '
        'Button_Artikelstatistik
        '
        Me.Button_Artikelstatistik.BackColor = System.Drawing.Color.White
        Me.Button_Artikelstatistik.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Artikelstatistik.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Artikelstatistik.ForeColor = System.Drawing.Color.Black
        Me.Button_Artikelstatistik.Location = New System.Drawing.Point(391, 88)
        Me.Button_Artikelstatistik.Name = "Button_Artikelstatistik"
        Me.Button_Artikelstatistik.Size = New System.Drawing.Size(302, 35)
        Me.Button_Artikelstatistik.TabIndex = 209
        Me.Button_Artikelstatistik.Text = "Artikelstatistik"
        Me.Button_Artikelstatistik.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(20, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 19)
        Me.Label2.TabIndex = 210
        Me.Label2.Text = "Zeitraum:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.QuavoTra.My.Resources.Resources.charticon
        Me.PictureBox1.Location = New System.Drawing.Point(22, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 212
        Me.PictureBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(48, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(247, 28)
        Me.Label8.TabIndex = 211
        Me.Label8.Text = "Grafische Auswertung"
        '
        'PictureBox_ArtikelPlus
        '
        Me.PictureBox_ArtikelPlus.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_ArtikelPlus.Location = New System.Drawing.Point(699, 93)
        Me.PictureBox_ArtikelPlus.Name = "PictureBox_ArtikelPlus"
        Me.PictureBox_ArtikelPlus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtikelPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtikelPlus.TabIndex = 214
        Me.PictureBox_ArtikelPlus.TabStop = False
        '
        'PictureBox_ArtikelMinus
        '
        Me.PictureBox_ArtikelMinus.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_links
        Me.PictureBox_ArtikelMinus.Location = New System.Drawing.Point(360, 93)
        Me.PictureBox_ArtikelMinus.Name = "PictureBox_ArtikelMinus"
        Me.PictureBox_ArtikelMinus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtikelMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtikelMinus.TabIndex = 213
        Me.PictureBox_ArtikelMinus.TabStop = False
        '
        'PictureBox_MonatPlus
        '
        Me.PictureBox_MonatPlus.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_MonatPlus.Location = New System.Drawing.Point(699, 55)
        Me.PictureBox_MonatPlus.Name = "PictureBox_MonatPlus"
        Me.PictureBox_MonatPlus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_MonatPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_MonatPlus.TabIndex = 216
        Me.PictureBox_MonatPlus.TabStop = False
        '
        'PictureBox_MonatMinus
        '
        Me.PictureBox_MonatMinus.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_links
        Me.PictureBox_MonatMinus.Location = New System.Drawing.Point(360, 55)
        Me.PictureBox_MonatMinus.Name = "PictureBox_MonatMinus"
        Me.PictureBox_MonatMinus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_MonatMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_MonatMinus.TabIndex = 215
        Me.PictureBox_MonatMinus.TabStop = False
        '
        'PictureBox_JahrPlus
        '
        Me.PictureBox_JahrPlus.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_JahrPlus.Location = New System.Drawing.Point(699, 17)
        Me.PictureBox_JahrPlus.Name = "PictureBox_JahrPlus"
        Me.PictureBox_JahrPlus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_JahrPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_JahrPlus.TabIndex = 218
        Me.PictureBox_JahrPlus.TabStop = False
        '
        'PictureBox_JahrMinus
        '
        Me.PictureBox_JahrMinus.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_links
        Me.PictureBox_JahrMinus.Location = New System.Drawing.Point(360, 17)
        Me.PictureBox_JahrMinus.Name = "PictureBox_JahrMinus"
        Me.PictureBox_JahrMinus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_JahrMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_JahrMinus.TabIndex = 217
        Me.PictureBox_JahrMinus.TabStop = False
        '
        'Label_NochNichtsGebucht
        '
        Me.Label_NochNichtsGebucht.AutoSize = True
        Me.Label_NochNichtsGebucht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_NochNichtsGebucht.Location = New System.Drawing.Point(336, 357)
        Me.Label_NochNichtsGebucht.Name = "Label_NochNichtsGebucht"
        Me.Label_NochNichtsGebucht.Size = New System.Drawing.Size(331, 19)
        Me.Label_NochNichtsGebucht.TabIndex = 219
        Me.Label_NochNichtsGebucht.Text = "Es sind keine Daten für eine Auswertung vorhanden!"
        '
        'Panel_Progressbar
        '
        Me.Panel_Progressbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Progressbar.Location = New System.Drawing.Point(449, 330)
        Me.Panel_Progressbar.Name = "Panel_Progressbar"
        Me.Panel_Progressbar.Size = New System.Drawing.Size(100, 100)
        Me.Panel_Progressbar.TabIndex = 307
        Me.Panel_Progressbar.Visible = False
        '
        'frm_GrafischeAuswertung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.PictureBox_JahrPlus)
        Me.Controls.Add(Me.PictureBox_JahrMinus)
        Me.Controls.Add(Me.PictureBox_MonatPlus)
        Me.Controls.Add(Me.PictureBox_MonatMinus)
        Me.Controls.Add(Me.PictureBox_ArtikelPlus)
        Me.Controls.Add(Me.PictureBox_ArtikelMinus)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button_Artikelstatistik)
        Me.Controls.Add(Me.Panel_Artikelstatistik)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btn_Monatsuebersicht)
        Me.Controls.Add(Me.btn_Jahresuebersicht)
        Me.Controls.Add(Me.Chart_Umsatz)
        Me.Controls.Add(Me.Label_NochNichtsGebucht)
        Me.Controls.Add(Me.Panel_Progressbar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_GrafischeAuswertung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Grafische Umsatzauswertung"
        CType(Me.Chart_Umsatz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Artikelstatistik.ResumeLayout(False)
        Me.Panel_Artikelstatistik.PerformLayout()
        CType(Me.PictureBox_ChartAktualisieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtikelPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtikelMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_MonatPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_MonatMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_JahrPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_JahrMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chart_Umsatz As DataVisualization.Charting.Chart
    Friend WithEvents btn_schließen As Windows.Forms.Button
    Friend WithEvents btn_Jahresuebersicht As Windows.Forms.Button
    Friend WithEvents btn_Monatsuebersicht As Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents ComboBox_Datenbank As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents btn_speichern As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Panel_Artikelstatistik As Panel
    Friend WithEvents Label_AuswertungsErloes As Label
    Friend WithEvents Label_AuswertungsUmsatz As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lbl_firmenuebersichttitel As Label
    Friend WithEvents PictureBox_ChartAktualisieren As PictureBox
    Friend WithEvents Button_Artikelstatistik As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents PictureBox_ArtikelPlus As PictureBox
    Friend WithEvents PictureBox_ArtikelMinus As PictureBox
    Friend WithEvents PictureBox_MonatPlus As PictureBox
    Friend WithEvents PictureBox_MonatMinus As PictureBox
    Friend WithEvents PictureBox_JahrPlus As PictureBox
    Friend WithEvents PictureBox_JahrMinus As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label_NochNichtsGebucht As Label
    Friend WithEvents Panel_Progressbar As Panel
End Class
