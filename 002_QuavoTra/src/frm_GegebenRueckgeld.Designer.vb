<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GegebenRueckgeld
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_GegebenRueckgeld))
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_Rueckgeld = New System.Windows.Forms.Label()
        Me.TextBox_gegeben = New System.Windows.Forms.TextBox()
        Me.TextBox_rueckgeld = New System.Windows.Forms.TextBox()
        Me.btn_ok = New System.Windows.Forms.Button()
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
        Me.Label_Gesamtbetrag = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox_5 = New System.Windows.Forms.PictureBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_del = New System.Windows.Forms.Button()
        Me.PictureBox_10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_50 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_100 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_200 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_05 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_02 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_01 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_005 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_002 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_001 = New System.Windows.Forms.PictureBox()
        Me.TextBox_Gesamt = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_005, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_001, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_abbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_abbrechen.Location = New System.Drawing.Point(777, 463)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(131, 62)
        Me.btn_abbrechen.TabIndex = 15
        Me.btn_abbrechen.Text = "Zahlung Abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(409, 444)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 19)
        Me.Label2.TabIndex = 148
        Me.Label2.Text = "Gegeben:"
        '
        'lbl_Rueckgeld
        '
        Me.lbl_Rueckgeld.AutoSize = True
        Me.lbl_Rueckgeld.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Rueckgeld.Location = New System.Drawing.Point(409, 491)
        Me.lbl_Rueckgeld.Name = "lbl_Rueckgeld"
        Me.lbl_Rueckgeld.Size = New System.Drawing.Size(68, 19)
        Me.lbl_Rueckgeld.TabIndex = 147
        Me.lbl_Rueckgeld.Text = "Rückgeld:"
        Me.lbl_Rueckgeld.Visible = False
        '
        'TextBox_gegeben
        '
        Me.TextBox_gegeben.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_gegeben.Location = New System.Drawing.Point(481, 444)
        Me.TextBox_gegeben.Name = "TextBox_gegeben"
        Me.TextBox_gegeben.Size = New System.Drawing.Size(91, 34)
        Me.TextBox_gegeben.TabIndex = 1
        Me.TextBox_gegeben.Text = "999,99"
        Me.TextBox_gegeben.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_rueckgeld
        '
        Me.TextBox_rueckgeld.Enabled = False
        Me.TextBox_rueckgeld.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_rueckgeld.Location = New System.Drawing.Point(481, 491)
        Me.TextBox_rueckgeld.Name = "TextBox_rueckgeld"
        Me.TextBox_rueckgeld.Size = New System.Drawing.Size(91, 34)
        Me.TextBox_rueckgeld.TabIndex = 2
        Me.TextBox_rueckgeld.Text = "999,99"
        Me.TextBox_rueckgeld.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_rueckgeld.Visible = False
        '
        'btn_ok
        '
        Me.btn_ok.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ok.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_ok.Location = New System.Drawing.Point(776, 527)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(131, 126)
        Me.btn_ok.TabIndex = 16
        Me.btn_ok.Text = "Ok"
        Me.btn_ok.UseVisualStyleBackColor = False
        '
        'btn_komma
        '
        Me.btn_komma.BackColor = System.Drawing.Color.White
        Me.btn_komma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_komma.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_komma.Location = New System.Drawing.Point(710, 591)
        Me.btn_komma.Name = "btn_komma"
        Me.btn_komma.Size = New System.Drawing.Size(64, 62)
        Me.btn_komma.TabIndex = 13
        Me.btn_komma.Text = ","
        Me.btn_komma.UseVisualStyleBackColor = False
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.White
        Me.btn_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_0.Location = New System.Drawing.Point(578, 591)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(130, 62)
        Me.btn_0.TabIndex = 12
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.White
        Me.btn_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_3.Location = New System.Drawing.Point(710, 527)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(64, 62)
        Me.btn_3.TabIndex = 11
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.White
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_2.Location = New System.Drawing.Point(644, 527)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(64, 62)
        Me.btn_2.TabIndex = 10
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.White
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_1.Location = New System.Drawing.Point(578, 527)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(64, 62)
        Me.btn_1.TabIndex = 9
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.White
        Me.btn_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_6.Location = New System.Drawing.Point(710, 463)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(64, 62)
        Me.btn_6.TabIndex = 8
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.White
        Me.btn_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_5.Location = New System.Drawing.Point(644, 463)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(64, 62)
        Me.btn_5.TabIndex = 7
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.White
        Me.btn_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_4.Location = New System.Drawing.Point(578, 463)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(64, 62)
        Me.btn_4.TabIndex = 6
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.White
        Me.btn_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_9.Location = New System.Drawing.Point(710, 399)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(64, 62)
        Me.btn_9.TabIndex = 5
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.White
        Me.btn_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_8.Location = New System.Drawing.Point(644, 399)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(64, 62)
        Me.btn_8.TabIndex = 4
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.White
        Me.btn_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.btn_7.Location = New System.Drawing.Point(578, 399)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(64, 62)
        Me.btn_7.TabIndex = 3
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
        '
        'Label_Gesamtbetrag
        '
        Me.Label_Gesamtbetrag.AutoSize = True
        Me.Label_Gesamtbetrag.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Gesamtbetrag.Location = New System.Drawing.Point(409, 399)
        Me.Label_Gesamtbetrag.Name = "Label_Gesamtbetrag"
        Me.Label_Gesamtbetrag.Size = New System.Drawing.Size(59, 19)
        Me.Label_Gesamtbetrag.TabIndex = 149
        Me.Label_Gesamtbetrag.Text = "Gesamt:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 28)
        Me.Label1.TabIndex = 150
        Me.Label1.Text = "Gegeben / Rückgeld"
        '
        'PictureBox_5
        '
        Me.PictureBox_5.Image = My.Resources.Resources.money_5
        Me.PictureBox_5.Location = New System.Drawing.Point(17, 69)
        Me.PictureBox_5.Name = "PictureBox_5"
        Me.PictureBox_5.Size = New System.Drawing.Size(241, 128)
        Me.PictureBox_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_5.TabIndex = 152
        Me.PictureBox_5.TabStop = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(670, 13)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 151
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_del
        '
        Me.btn_del.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_del.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_del.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_del.ForeColor = System.Drawing.Color.White
        Me.btn_del.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_del.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_del.Location = New System.Drawing.Point(777, 399)
        Me.btn_del.Name = "btn_del"
        Me.btn_del.Size = New System.Drawing.Size(131, 62)
        Me.btn_del.TabIndex = 14
        Me.btn_del.Text = " Eingabe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " löschen"
        Me.btn_del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_del.UseVisualStyleBackColor = False
        '
        'PictureBox_10
        '
        Me.PictureBox_10.Image = My.Resources.Resources.money_10
        Me.PictureBox_10.Location = New System.Drawing.Point(307, 69)
        Me.PictureBox_10.Name = "PictureBox_10"
        Me.PictureBox_10.Size = New System.Drawing.Size(262, 139)
        Me.PictureBox_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_10.TabIndex = 153
        Me.PictureBox_10.TabStop = False
        '
        'PictureBox_20
        '
        Me.PictureBox_20.Image = My.Resources.Resources.money_20
        Me.PictureBox_20.Location = New System.Drawing.Point(609, 69)
        Me.PictureBox_20.Name = "PictureBox_20"
        Me.PictureBox_20.Size = New System.Drawing.Size(266, 142)
        Me.PictureBox_20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_20.TabIndex = 154
        Me.PictureBox_20.TabStop = False
        '
        'PictureBox_50
        '
        Me.PictureBox_50.Image = My.Resources.Resources.money_50
        Me.PictureBox_50.Location = New System.Drawing.Point(17, 222)
        Me.PictureBox_50.Name = "PictureBox_50"
        Me.PictureBox_50.Size = New System.Drawing.Size(274, 145)
        Me.PictureBox_50.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_50.TabIndex = 155
        Me.PictureBox_50.TabStop = False
        '
        'PictureBox_100
        '
        Me.PictureBox_100.Image = My.Resources.Resources.money_100
        Me.PictureBox_100.Location = New System.Drawing.Point(307, 222)
        Me.PictureBox_100.Name = "PictureBox_100"
        Me.PictureBox_100.Size = New System.Drawing.Size(286, 151)
        Me.PictureBox_100.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_100.TabIndex = 156
        Me.PictureBox_100.TabStop = False
        '
        'PictureBox_200
        '
        Me.PictureBox_200.Image = My.Resources.Resources.money_200
        Me.PictureBox_200.Location = New System.Drawing.Point(609, 222)
        Me.PictureBox_200.Name = "PictureBox_200"
        Me.PictureBox_200.Size = New System.Drawing.Size(295, 156)
        Me.PictureBox_200.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_200.TabIndex = 157
        Me.PictureBox_200.TabStop = False
        '
        'PictureBox_2
        '
        Me.PictureBox_2.Image = My.Resources.Resources.money_2
        Me.PictureBox_2.Location = New System.Drawing.Point(17, 399)
        Me.PictureBox_2.Name = "PictureBox_2"
        Me.PictureBox_2.Size = New System.Drawing.Size(118, 118)
        Me.PictureBox_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_2.TabIndex = 158
        Me.PictureBox_2.TabStop = False
        '
        'PictureBox_1
        '
        Me.PictureBox_1.Image = My.Resources.Resources.money_1
        Me.PictureBox_1.Location = New System.Drawing.Point(146, 407)
        Me.PictureBox_1.Name = "PictureBox_1"
        Me.PictureBox_1.Size = New System.Drawing.Size(112, 110)
        Me.PictureBox_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_1.TabIndex = 159
        Me.PictureBox_1.TabStop = False
        '
        'PictureBox_05
        '
        Me.PictureBox_05.Image = My.Resources.Resources.money_05
        Me.PictureBox_05.Location = New System.Drawing.Point(276, 398)
        Me.PictureBox_05.Name = "PictureBox_05"
        Me.PictureBox_05.Size = New System.Drawing.Size(120, 119)
        Me.PictureBox_05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_05.TabIndex = 160
        Me.PictureBox_05.TabStop = False
        '
        'PictureBox_02
        '
        Me.PictureBox_02.Image = My.Resources.Resources.money_02
        Me.PictureBox_02.Location = New System.Drawing.Point(17, 541)
        Me.PictureBox_02.Name = "PictureBox_02"
        Me.PictureBox_02.Size = New System.Drawing.Size(101, 101)
        Me.PictureBox_02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_02.TabIndex = 161
        Me.PictureBox_02.TabStop = False
        '
        'PictureBox_01
        '
        Me.PictureBox_01.Image = My.Resources.Resources.money_01
        Me.PictureBox_01.Location = New System.Drawing.Point(124, 545)
        Me.PictureBox_01.Name = "PictureBox_01"
        Me.PictureBox_01.Size = New System.Drawing.Size(97, 97)
        Me.PictureBox_01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_01.TabIndex = 162
        Me.PictureBox_01.TabStop = False
        '
        'PictureBox_005
        '
        Me.PictureBox_005.Image = My.Resources.Resources.money_005
        Me.PictureBox_005.Location = New System.Drawing.Point(227, 546)
        Me.PictureBox_005.Name = "PictureBox_005"
        Me.PictureBox_005.Size = New System.Drawing.Size(98, 96)
        Me.PictureBox_005.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_005.TabIndex = 163
        Me.PictureBox_005.TabStop = False
        '
        'PictureBox_002
        '
        Me.PictureBox_002.Image = My.Resources.Resources.money_002
        Me.PictureBox_002.Location = New System.Drawing.Point(331, 554)
        Me.PictureBox_002.Name = "PictureBox_002"
        Me.PictureBox_002.Size = New System.Drawing.Size(90, 88)
        Me.PictureBox_002.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_002.TabIndex = 164
        Me.PictureBox_002.TabStop = False
        '
        'PictureBox_001
        '
        Me.PictureBox_001.Image = My.Resources.Resources.money_001
        Me.PictureBox_001.Location = New System.Drawing.Point(427, 567)
        Me.PictureBox_001.Name = "PictureBox_001"
        Me.PictureBox_001.Size = New System.Drawing.Size(76, 75)
        Me.PictureBox_001.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_001.TabIndex = 165
        Me.PictureBox_001.TabStop = False
        '
        'TextBox_Gesamt
        '
        Me.TextBox_Gesamt.Enabled = False
        Me.TextBox_Gesamt.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Gesamt.Location = New System.Drawing.Point(481, 399)
        Me.TextBox_Gesamt.Name = "TextBox_Gesamt"
        Me.TextBox_Gesamt.Size = New System.Drawing.Size(91, 34)
        Me.TextBox_Gesamt.TabIndex = 166
        Me.TextBox_Gesamt.Text = "999,99"
        Me.TextBox_Gesamt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frm_GegebenRueckgeld
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(926, 671)
        Me.Controls.Add(Me.TextBox_Gesamt)
        Me.Controls.Add(Me.PictureBox_001)
        Me.Controls.Add(Me.PictureBox_002)
        Me.Controls.Add(Me.PictureBox_005)
        Me.Controls.Add(Me.PictureBox_01)
        Me.Controls.Add(Me.PictureBox_02)
        Me.Controls.Add(Me.PictureBox_05)
        Me.Controls.Add(Me.PictureBox_1)
        Me.Controls.Add(Me.PictureBox_2)
        Me.Controls.Add(Me.PictureBox_200)
        Me.Controls.Add(Me.PictureBox_100)
        Me.Controls.Add(Me.PictureBox_50)
        Me.Controls.Add(Me.PictureBox_20)
        Me.Controls.Add(Me.PictureBox_10)
        Me.Controls.Add(Me.PictureBox_5)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbl_Rueckgeld)
        Me.Controls.Add(Me.TextBox_gegeben)
        Me.Controls.Add(Me.Label_Gesamtbetrag)
        Me.Controls.Add(Me.TextBox_rueckgeld)
        Me.Controls.Add(Me.btn_7)
        Me.Controls.Add(Me.btn_del)
        Me.Controls.Add(Me.btn_8)
        Me.Controls.Add(Me.btn_9)
        Me.Controls.Add(Me.btn_4)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_5)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_6)
        Me.Controls.Add(Me.btn_komma)
        Me.Controls.Add(Me.btn_1)
        Me.Controls.Add(Me.btn_0)
        Me.Controls.Add(Me.btn_2)
        Me.Controls.Add(Me.btn_3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_GegebenRueckgeld"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Gegeben-Rückgeld"
        CType(Me.PictureBox_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_005, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_001, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_del As Button
    Friend WithEvents btn_abbrechen As Button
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
    Friend WithEvents Label_Gesamtbetrag As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lbl_Rueckgeld As Label
    Friend WithEvents TextBox_gegeben As TextBox
    Friend WithEvents TextBox_rueckgeld As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox_5 As PictureBox
    Friend WithEvents PictureBox_10 As PictureBox
    Friend WithEvents PictureBox_20 As PictureBox
    Friend WithEvents PictureBox_50 As PictureBox
    Friend WithEvents PictureBox_100 As PictureBox
    Friend WithEvents PictureBox_200 As PictureBox
    Friend WithEvents PictureBox_2 As PictureBox
    Friend WithEvents PictureBox_1 As PictureBox
    Friend WithEvents PictureBox_05 As PictureBox
    Friend WithEvents PictureBox_02 As PictureBox
    Friend WithEvents PictureBox_01 As PictureBox
    Friend WithEvents PictureBox_005 As PictureBox
    Friend WithEvents PictureBox_002 As PictureBox
    Friend WithEvents PictureBox_001 As PictureBox
    Friend WithEvents TextBox_Gesamt As TextBox
End Class
