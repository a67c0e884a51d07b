<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Preiseingabe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Preiseingabe))
        Me.lbl_schnellpreis = New System.Windows.Forms.Label()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_ProzentOk = New System.Windows.Forms.Button()
        Me.btn_Preis1 = New System.Windows.Forms.Button()
        Me.btn_Preis6 = New System.Windows.Forms.Button()
        Me.btn_Preis3 = New System.Windows.Forms.Button()
        Me.lbl_Zusatztext = New System.Windows.Forms.Label()
        Me.btn_Preis4 = New System.Windows.Forms.Button()
        Me.textbox_zusatztext = New System.Windows.Forms.TextBox()
        Me.btn_Preis5 = New System.Windows.Forms.Button()
        Me.btn_tastatur = New System.Windows.Forms.Button()
        Me.btn_Preis2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textbox_Bezeichnung = New System.Windows.Forms.TextBox()
        Me.btn_del = New System.Windows.Forms.Button()
        Me.textbox_preis = New System.Windows.Forms.TextBox()
        Me.lbl_Artikel = New System.Windows.Forms.Label()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.btn_minus = New System.Windows.Forms.Button()
        Me.btn_komma = New System.Windows.Forms.Button()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.btn_6 = New System.Windows.Forms.Button()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.btn_9 = New System.Windows.Forms.Button()
        Me.btn_8 = New System.Windows.Forms.Button()
        Me.btn_7 = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_schnellpreis
        '
        Me.lbl_schnellpreis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_schnellpreis.Location = New System.Drawing.Point(530, 67)
        Me.lbl_schnellpreis.Name = "lbl_schnellpreis"
        Me.lbl_schnellpreis.Size = New System.Drawing.Size(174, 23)
        Me.lbl_schnellpreis.TabIndex = 140
        Me.lbl_schnellpreis.Text = "Preisvorschläge:"
        '
        'btn_ok
        '
        Me.btn_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ok.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ok.ForeColor = System.Drawing.Color.White
        Me.btn_ok.Location = New System.Drawing.Point(351, 193)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(167, 126)
        Me.btn_ok.TabIndex = 4
        Me.btn_ok.Text = "Artikel mit dem Preis 0,00 buchen"
        Me.btn_ok.UseVisualStyleBackColor = False
        '
        'btn_ProzentOk
        '
        Me.btn_ProzentOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ProzentOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ProzentOk.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ProzentOk.ForeColor = System.Drawing.Color.White
        Me.btn_ProzentOk.Location = New System.Drawing.Point(352, 92)
        Me.btn_ProzentOk.Name = "btn_ProzentOk"
        Me.btn_ProzentOk.Size = New System.Drawing.Size(166, 99)
        Me.btn_ProzentOk.TabIndex = 129
        Me.btn_ProzentOk.Text = "0,00% vom Artikelpreis abziehen"
        Me.btn_ProzentOk.UseVisualStyleBackColor = False
        '
        'btn_Preis1
        '
        Me.btn_Preis1.BackColor = System.Drawing.Color.White
        Me.btn_Preis1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis1.Location = New System.Drawing.Point(534, 92)
        Me.btn_Preis1.Name = "btn_Preis1"
        Me.btn_Preis1.Size = New System.Drawing.Size(170, 47)
        Me.btn_Preis1.TabIndex = 5
        Me.btn_Preis1.Tag = "1"
        Me.btn_Preis1.Text = "Preis 1: 0,00"
        Me.btn_Preis1.UseVisualStyleBackColor = False
        '
        'btn_Preis6
        '
        Me.btn_Preis6.BackColor = System.Drawing.Color.White
        Me.btn_Preis6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis6.Location = New System.Drawing.Point(534, 336)
        Me.btn_Preis6.Name = "btn_Preis6"
        Me.btn_Preis6.Size = New System.Drawing.Size(170, 46)
        Me.btn_Preis6.TabIndex = 10
        Me.btn_Preis6.Tag = "6"
        Me.btn_Preis6.Text = "Preis 1: 0,00"
        Me.btn_Preis6.UseVisualStyleBackColor = False
        '
        'btn_Preis3
        '
        Me.btn_Preis3.BackColor = System.Drawing.Color.White
        Me.btn_Preis3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis3.Location = New System.Drawing.Point(534, 190)
        Me.btn_Preis3.Name = "btn_Preis3"
        Me.btn_Preis3.Size = New System.Drawing.Size(170, 47)
        Me.btn_Preis3.TabIndex = 7
        Me.btn_Preis3.Tag = "3"
        Me.btn_Preis3.Text = "Preis 1: 0,00"
        Me.btn_Preis3.UseVisualStyleBackColor = False
        '
        'lbl_Zusatztext
        '
        Me.lbl_Zusatztext.AutoSize = True
        Me.lbl_Zusatztext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Zusatztext.Location = New System.Drawing.Point(13, 358)
        Me.lbl_Zusatztext.Name = "lbl_Zusatztext"
        Me.lbl_Zusatztext.Size = New System.Drawing.Size(76, 19)
        Me.lbl_Zusatztext.TabIndex = 146
        Me.lbl_Zusatztext.Text = "Zusatztext:"
        '
        'btn_Preis4
        '
        Me.btn_Preis4.BackColor = System.Drawing.Color.White
        Me.btn_Preis4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis4.Location = New System.Drawing.Point(534, 239)
        Me.btn_Preis4.Name = "btn_Preis4"
        Me.btn_Preis4.Size = New System.Drawing.Size(170, 46)
        Me.btn_Preis4.TabIndex = 8
        Me.btn_Preis4.Tag = "4"
        Me.btn_Preis4.Text = "Preis 1: 0,00"
        Me.btn_Preis4.UseVisualStyleBackColor = False
        '
        'textbox_zusatztext
        '
        Me.textbox_zusatztext.AutoCompleteCustomSource.AddRange(New String() {"zu Rechnung ", "Rücknahme aus Rechnung ", "Umtausch aus Rechnung ", "Sonderpreis statt ", "Sonderpreis ", "Stronogrund: "})
        Me.textbox_zusatztext.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.textbox_zusatztext.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.textbox_zusatztext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.textbox_zusatztext.Location = New System.Drawing.Point(149, 357)
        Me.textbox_zusatztext.MaxLength = 200
        Me.textbox_zusatztext.Name = "textbox_zusatztext"
        Me.textbox_zusatztext.Size = New System.Drawing.Size(260, 24)
        Me.textbox_zusatztext.TabIndex = 142
        '
        'btn_Preis5
        '
        Me.btn_Preis5.BackColor = System.Drawing.Color.White
        Me.btn_Preis5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis5.Location = New System.Drawing.Point(534, 287)
        Me.btn_Preis5.Name = "btn_Preis5"
        Me.btn_Preis5.Size = New System.Drawing.Size(170, 46)
        Me.btn_Preis5.TabIndex = 9
        Me.btn_Preis5.Tag = "5"
        Me.btn_Preis5.Text = "Preis 1: 0,00"
        Me.btn_Preis5.UseVisualStyleBackColor = False
        '
        'btn_tastatur
        '
        Me.btn_tastatur.BackColor = System.Drawing.Color.White
        Me.btn_tastatur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tastatur.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_tastatur.Location = New System.Drawing.Point(415, 327)
        Me.btn_tastatur.Name = "btn_tastatur"
        Me.btn_tastatur.Size = New System.Drawing.Size(103, 54)
        Me.btn_tastatur.TabIndex = 143
        Me.btn_tastatur.Text = "Tastatur einblenden"
        Me.btn_tastatur.UseVisualStyleBackColor = False
        '
        'btn_Preis2
        '
        Me.btn_Preis2.BackColor = System.Drawing.Color.White
        Me.btn_Preis2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis2.Location = New System.Drawing.Point(534, 141)
        Me.btn_Preis2.Name = "btn_Preis2"
        Me.btn_Preis2.Size = New System.Drawing.Size(170, 47)
        Me.btn_Preis2.TabIndex = 6
        Me.btn_Preis2.Tag = "2"
        Me.btn_Preis2.Text = "Preis 1: 0,00"
        Me.btn_Preis2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(12, 330)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 19)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "Artikelbezeichnung:"
        '
        'textbox_Bezeichnung
        '
        Me.textbox_Bezeichnung.AutoCompleteCustomSource.AddRange(New String() {"Bareingang zu Rechnung ", "Barzahlung zu Rechnung ", "Eingang zu Rechnung ", "Sonstige Speisen ", "Sonstige Getränke ", "Sonstige Dienstleistungen ", "Getränke ", "Speisen ", "Dienstleistungen "})
        Me.textbox_Bezeichnung.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.textbox_Bezeichnung.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.textbox_Bezeichnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.textbox_Bezeichnung.Location = New System.Drawing.Point(149, 327)
        Me.textbox_Bezeichnung.MaxLength = 200
        Me.textbox_Bezeichnung.Name = "textbox_Bezeichnung"
        Me.textbox_Bezeichnung.Size = New System.Drawing.Size(260, 24)
        Me.textbox_Bezeichnung.TabIndex = 141
        '
        'btn_del
        '
        Me.btn_del.BackColor = System.Drawing.Color.White
        Me.btn_del.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_del.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_del.Location = New System.Drawing.Point(281, 129)
        Me.btn_del.Name = "btn_del"
        Me.btn_del.Size = New System.Drawing.Size(64, 62)
        Me.btn_del.TabIndex = 2
        Me.btn_del.Text = "DEL"
        Me.btn_del.UseVisualStyleBackColor = False
        '
        'textbox_preis
        '
        Me.textbox_preis.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox_preis.Location = New System.Drawing.Point(215, 92)
        Me.textbox_preis.MaxLength = 7
        Me.textbox_preis.Name = "textbox_preis"
        Me.textbox_preis.Size = New System.Drawing.Size(130, 32)
        Me.textbox_preis.TabIndex = 1
        Me.textbox_preis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Artikel
        '
        Me.lbl_Artikel.AutoSize = True
        Me.lbl_Artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Artikel.Location = New System.Drawing.Point(11, 21)
        Me.lbl_Artikel.Name = "lbl_Artikel"
        Me.lbl_Artikel.Size = New System.Drawing.Size(197, 25)
        Me.lbl_Artikel.TabIndex = 126
        Me.lbl_Artikel.Text = "für Wiener Schnitzel"
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_abbrechen.Location = New System.Drawing.Point(215, 193)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(131, 126)
        Me.btn_abbrechen.TabIndex = 3
        Me.btn_abbrechen.Text = "Abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'btn_minus
        '
        Me.btn_minus.BackColor = System.Drawing.Color.White
        Me.btn_minus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_minus.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_minus.Location = New System.Drawing.Point(215, 129)
        Me.btn_minus.Name = "btn_minus"
        Me.btn_minus.Size = New System.Drawing.Size(64, 62)
        Me.btn_minus.TabIndex = 22
        Me.btn_minus.Text = "-"
        Me.btn_minus.UseVisualStyleBackColor = False
        '
        'btn_komma
        '
        Me.btn_komma.BackColor = System.Drawing.Color.White
        Me.btn_komma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_komma.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_komma.Location = New System.Drawing.Point(149, 257)
        Me.btn_komma.Name = "btn_komma"
        Me.btn_komma.Size = New System.Drawing.Size(64, 62)
        Me.btn_komma.TabIndex = 21
        Me.btn_komma.Text = ","
        Me.btn_komma.UseVisualStyleBackColor = False
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.White
        Me.btn_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_0.Location = New System.Drawing.Point(17, 257)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(130, 62)
        Me.btn_0.TabIndex = 20
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.White
        Me.btn_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_3.Location = New System.Drawing.Point(149, 193)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(64, 62)
        Me.btn_3.TabIndex = 19
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.White
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_2.Location = New System.Drawing.Point(83, 193)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(64, 62)
        Me.btn_2.TabIndex = 18
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.White
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_1.Location = New System.Drawing.Point(17, 193)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(64, 62)
        Me.btn_1.TabIndex = 17
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.White
        Me.btn_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_6.Location = New System.Drawing.Point(149, 129)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(64, 62)
        Me.btn_6.TabIndex = 16
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.White
        Me.btn_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_5.Location = New System.Drawing.Point(83, 129)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(64, 62)
        Me.btn_5.TabIndex = 15
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.White
        Me.btn_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_4.Location = New System.Drawing.Point(17, 129)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(64, 62)
        Me.btn_4.TabIndex = 14
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.White
        Me.btn_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_9.Location = New System.Drawing.Point(149, 65)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(64, 62)
        Me.btn_9.TabIndex = 13
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.White
        Me.btn_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_8.Location = New System.Drawing.Point(83, 65)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(64, 62)
        Me.btn_8.TabIndex = 12
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.White
        Me.btn_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_7.Location = New System.Drawing.Point(17, 65)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(64, 62)
        Me.btn_7.TabIndex = 11
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(466, 11)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_Preiseingabe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(716, 395)
        Me.ControlBox = False
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_ProzentOk)
        Me.Controls.Add(Me.btn_7)
        Me.Controls.Add(Me.btn_Preis1)
        Me.Controls.Add(Me.btn_8)
        Me.Controls.Add(Me.btn_Preis6)
        Me.Controls.Add(Me.btn_9)
        Me.Controls.Add(Me.btn_Preis3)
        Me.Controls.Add(Me.btn_4)
        Me.Controls.Add(Me.lbl_Zusatztext)
        Me.Controls.Add(Me.btn_5)
        Me.Controls.Add(Me.btn_Preis4)
        Me.Controls.Add(Me.btn_6)
        Me.Controls.Add(Me.textbox_zusatztext)
        Me.Controls.Add(Me.btn_1)
        Me.Controls.Add(Me.btn_Preis5)
        Me.Controls.Add(Me.btn_2)
        Me.Controls.Add(Me.btn_tastatur)
        Me.Controls.Add(Me.btn_3)
        Me.Controls.Add(Me.btn_Preis2)
        Me.Controls.Add(Me.btn_0)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_komma)
        Me.Controls.Add(Me.textbox_Bezeichnung)
        Me.Controls.Add(Me.btn_minus)
        Me.Controls.Add(Me.btn_del)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.textbox_preis)
        Me.Controls.Add(Me.lbl_Artikel)
        Me.Controls.Add(Me.lbl_schnellpreis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Preiseingabe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - freie Preiseingabe"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_abbrechen As System.Windows.Forms.Button
    Friend WithEvents btn_minus As Button
    Friend WithEvents btn_ok As Button
    Friend WithEvents btn_komma As Button
    Friend WithEvents btn_0 As Button
    Friend WithEvents btn_3 As Button
    Friend WithEvents btn_2 As Button
    Friend WithEvents btn_1 As Button
    Friend WithEvents btn_6 As Button
    Friend WithEvents btn_5 As Button
    Friend WithEvents btn_4 As Button
    Friend WithEvents btn_9 As Button
    Friend WithEvents btn_8 As Button
    Friend WithEvents btn_7 As Button
    Friend WithEvents textbox_preis As TextBox
    Friend WithEvents lbl_Artikel As Label
    Friend WithEvents btn_del As Button
    Friend WithEvents btn_Preis6 As Button
    Friend WithEvents btn_Preis1 As Button
    Friend WithEvents btn_Preis3 As Button
    Friend WithEvents btn_Preis4 As Button
    Friend WithEvents btn_Preis5 As Button
    Friend WithEvents btn_Preis2 As Button
    Friend WithEvents lbl_schnellpreis As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents textbox_Bezeichnung As TextBox
    Friend WithEvents btn_tastatur As Button
    Friend WithEvents lbl_Zusatztext As Label
    Friend WithEvents textbox_zusatztext As TextBox
    Friend WithEvents btn_ProzentOk As Button
    Friend WithEvents pic_bonitflexX As PictureBox
End Class
