<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_prozentegeben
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_prozentegeben))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Preis1 = New System.Windows.Forms.Button()
        Me.btn_Preis6 = New System.Windows.Forms.Button()
        Me.btn_Preis3 = New System.Windows.Forms.Button()
        Me.btn_Preis4 = New System.Windows.Forms.Button()
        Me.btn_Preis5 = New System.Windows.Forms.Button()
        Me.btn_Preis2 = New System.Windows.Forms.Button()
        Me.btn_del = New System.Windows.Forms.Button()
        Me.textbox_prozent = New System.Windows.Forms.TextBox()
        Me.lbl_Artikel = New System.Windows.Forms.Label()
        Me.lbl_Titel = New System.Windows.Forms.Label()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.btn_minus = New System.Windows.Forms.Button()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(436, 310)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 48)
        Me.Label3.TabIndex = 141
        Me.Label3.Text = "zuletzt verwendet:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(437, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 19)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "Schnelltasten:"
        '
        'btn_Preis1
        '
        Me.btn_Preis1.BackColor = System.Drawing.Color.White
        Me.btn_Preis1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis1.Location = New System.Drawing.Point(439, 96)
        Me.btn_Preis1.Name = "btn_Preis1"
        Me.btn_Preis1.Size = New System.Drawing.Size(170, 40)
        Me.btn_Preis1.TabIndex = 138
        Me.btn_Preis1.Tag = "1"
        Me.btn_Preis1.Text = "5%"
        Me.btn_Preis1.UseVisualStyleBackColor = False
        '
        'btn_Preis6
        '
        Me.btn_Preis6.BackColor = System.Drawing.Color.White
        Me.btn_Preis6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis6.Location = New System.Drawing.Point(524, 310)
        Me.btn_Preis6.Name = "btn_Preis6"
        Me.btn_Preis6.Size = New System.Drawing.Size(85, 40)
        Me.btn_Preis6.TabIndex = 139
        Me.btn_Preis6.Tag = "6"
        Me.btn_Preis6.Text = "50%"
        Me.btn_Preis6.UseVisualStyleBackColor = False
        '
        'btn_Preis3
        '
        Me.btn_Preis3.BackColor = System.Drawing.Color.White
        Me.btn_Preis3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis3.Location = New System.Drawing.Point(439, 182)
        Me.btn_Preis3.Name = "btn_Preis3"
        Me.btn_Preis3.Size = New System.Drawing.Size(170, 40)
        Me.btn_Preis3.TabIndex = 137
        Me.btn_Preis3.Tag = "3"
        Me.btn_Preis3.Text = "15%"
        Me.btn_Preis3.UseVisualStyleBackColor = False
        '
        'btn_Preis4
        '
        Me.btn_Preis4.BackColor = System.Drawing.Color.White
        Me.btn_Preis4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis4.Location = New System.Drawing.Point(439, 225)
        Me.btn_Preis4.Name = "btn_Preis4"
        Me.btn_Preis4.Size = New System.Drawing.Size(170, 40)
        Me.btn_Preis4.TabIndex = 136
        Me.btn_Preis4.Tag = "4"
        Me.btn_Preis4.Text = "20%"
        Me.btn_Preis4.UseVisualStyleBackColor = False
        '
        'btn_Preis5
        '
        Me.btn_Preis5.BackColor = System.Drawing.Color.White
        Me.btn_Preis5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis5.Location = New System.Drawing.Point(439, 268)
        Me.btn_Preis5.Name = "btn_Preis5"
        Me.btn_Preis5.Size = New System.Drawing.Size(170, 40)
        Me.btn_Preis5.TabIndex = 135
        Me.btn_Preis5.Tag = "5"
        Me.btn_Preis5.Text = "25%"
        Me.btn_Preis5.UseVisualStyleBackColor = False
        '
        'btn_Preis2
        '
        Me.btn_Preis2.BackColor = System.Drawing.Color.White
        Me.btn_Preis2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Preis2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Preis2.Location = New System.Drawing.Point(439, 139)
        Me.btn_Preis2.Name = "btn_Preis2"
        Me.btn_Preis2.Size = New System.Drawing.Size(170, 40)
        Me.btn_Preis2.TabIndex = 133
        Me.btn_Preis2.Tag = "2"
        Me.btn_Preis2.Text = "10%"
        Me.btn_Preis2.UseVisualStyleBackColor = False
        '
        'btn_del
        '
        Me.btn_del.BackColor = System.Drawing.Color.White
        Me.btn_del.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_del.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_del.Location = New System.Drawing.Point(290, 160)
        Me.btn_del.Name = "btn_del"
        Me.btn_del.Size = New System.Drawing.Size(113, 62)
        Me.btn_del.TabIndex = 129
        Me.btn_del.Text = "Eingabe löschen"
        Me.btn_del.UseVisualStyleBackColor = False
        '
        'textbox_prozent
        '
        Me.textbox_prozent.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox_prozent.Location = New System.Drawing.Point(224, 123)
        Me.textbox_prozent.Name = "textbox_prozent"
        Me.textbox_prozent.Size = New System.Drawing.Size(102, 34)
        Me.textbox_prozent.TabIndex = 127
        Me.textbox_prozent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Artikel
        '
        Me.lbl_Artikel.AutoSize = True
        Me.lbl_Artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Artikel.Location = New System.Drawing.Point(22, 57)
        Me.lbl_Artikel.Name = "lbl_Artikel"
        Me.lbl_Artikel.Size = New System.Drawing.Size(364, 19)
        Me.lbl_Artikel.TabIndex = 126
        Me.lbl_Artikel.Text = "%-Satz wird von allen Artikeln der Rechnung abgerechnet"
        '
        'lbl_Titel
        '
        Me.lbl_Titel.AutoSize = True
        Me.lbl_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Titel.Location = New System.Drawing.Point(21, 22)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(232, 28)
        Me.lbl_Titel.TabIndex = 125
        Me.lbl_Titel.Text = "Rechnung rabattieren"
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_abbrechen.Location = New System.Drawing.Point(224, 224)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(179, 62)
        Me.btn_abbrechen.TabIndex = 124
        Me.btn_abbrechen.Text = "Zahlung Abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'btn_minus
        '
        Me.btn_minus.BackColor = System.Drawing.Color.White
        Me.btn_minus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_minus.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_minus.Location = New System.Drawing.Point(224, 160)
        Me.btn_minus.Name = "btn_minus"
        Me.btn_minus.Size = New System.Drawing.Size(64, 62)
        Me.btn_minus.TabIndex = 123
        Me.btn_minus.Text = "-"
        Me.btn_minus.UseVisualStyleBackColor = False
        '
        'btn_ok
        '
        Me.btn_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ok.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ok.ForeColor = System.Drawing.Color.White
        Me.btn_ok.Location = New System.Drawing.Point(224, 288)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(179, 62)
        Me.btn_ok.TabIndex = 122
        Me.btn_ok.Text = "Ok"
        Me.btn_ok.UseVisualStyleBackColor = False
        '
        'btn_komma
        '
        Me.btn_komma.BackColor = System.Drawing.Color.White
        Me.btn_komma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_komma.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_komma.Location = New System.Drawing.Point(158, 288)
        Me.btn_komma.Name = "btn_komma"
        Me.btn_komma.Size = New System.Drawing.Size(64, 62)
        Me.btn_komma.TabIndex = 121
        Me.btn_komma.Text = ","
        Me.btn_komma.UseVisualStyleBackColor = False
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.White
        Me.btn_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_0.Location = New System.Drawing.Point(26, 288)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(130, 62)
        Me.btn_0.TabIndex = 120
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.White
        Me.btn_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_3.Location = New System.Drawing.Point(158, 224)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(64, 62)
        Me.btn_3.TabIndex = 119
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.White
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_2.Location = New System.Drawing.Point(92, 224)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(64, 62)
        Me.btn_2.TabIndex = 118
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.White
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_1.Location = New System.Drawing.Point(26, 224)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(64, 62)
        Me.btn_1.TabIndex = 117
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.White
        Me.btn_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_6.Location = New System.Drawing.Point(158, 160)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(64, 62)
        Me.btn_6.TabIndex = 116
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.White
        Me.btn_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_5.Location = New System.Drawing.Point(92, 160)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(64, 62)
        Me.btn_5.TabIndex = 115
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.White
        Me.btn_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_4.Location = New System.Drawing.Point(26, 160)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(64, 62)
        Me.btn_4.TabIndex = 114
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.White
        Me.btn_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_9.Location = New System.Drawing.Point(158, 96)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(64, 62)
        Me.btn_9.TabIndex = 113
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.White
        Me.btn_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_8.Location = New System.Drawing.Point(92, 96)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(64, 62)
        Me.btn_8.TabIndex = 112
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.White
        Me.btn_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_7.Location = New System.Drawing.Point(26, 96)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(64, 62)
        Me.btn_7.TabIndex = 111
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(332, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 28)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "%"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(371, 19)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_prozentegeben
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(632, 373)
        Me.ControlBox = False
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_Preis1)
        Me.Controls.Add(Me.btn_Preis6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_Titel)
        Me.Controls.Add(Me.btn_Preis3)
        Me.Controls.Add(Me.btn_del)
        Me.Controls.Add(Me.btn_Preis4)
        Me.Controls.Add(Me.btn_7)
        Me.Controls.Add(Me.btn_Preis5)
        Me.Controls.Add(Me.textbox_prozent)
        Me.Controls.Add(Me.btn_Preis2)
        Me.Controls.Add(Me.btn_8)
        Me.Controls.Add(Me.lbl_Artikel)
        Me.Controls.Add(Me.btn_9)
        Me.Controls.Add(Me.btn_4)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_5)
        Me.Controls.Add(Me.btn_minus)
        Me.Controls.Add(Me.btn_6)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_1)
        Me.Controls.Add(Me.btn_komma)
        Me.Controls.Add(Me.btn_2)
        Me.Controls.Add(Me.btn_0)
        Me.Controls.Add(Me.btn_3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_prozentegeben"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Komplette Rechnung rabattieren"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents btn_Preis1 As Button
    Friend WithEvents btn_Preis6 As Button
    Friend WithEvents btn_Preis3 As Button
    Friend WithEvents btn_Preis4 As Button
    Friend WithEvents btn_Preis5 As Button
    Friend WithEvents btn_Preis2 As Button
    Friend WithEvents btn_del As Button
    Friend WithEvents textbox_prozent As TextBox
    Friend WithEvents lbl_Artikel As Label
    Friend WithEvents lbl_Titel As Label
    Friend WithEvents btn_abbrechen As Button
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
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
End Class
