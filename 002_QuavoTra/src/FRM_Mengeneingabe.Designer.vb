<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Mengeneingabe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Mengeneingabe))
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_7 = New System.Windows.Forms.Button()
        Me.btn_8 = New System.Windows.Forms.Button()
        Me.btn_9 = New System.Windows.Forms.Button()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.btn_6 = New System.Windows.Forms.Button()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.btn_komma = New System.Windows.Forms.Button()
        Me.btn_minus = New System.Windows.Forms.Button()
        Me.btn_del = New System.Windows.Forms.Button()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.textbox_preis = New System.Windows.Forms.TextBox()
        Me.lbl_Artikel = New System.Windows.Forms.Label()
        Me.btn_ProzentOk = New System.Windows.Forms.Button()
        Me.Label_PreisProEinheit = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(352, 88)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 197
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.White
        Me.btn_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_7.Location = New System.Drawing.Point(17, 88)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(64, 62)
        Me.btn_7.TabIndex = 184
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.White
        Me.btn_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_8.Location = New System.Drawing.Point(83, 88)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(64, 62)
        Me.btn_8.TabIndex = 185
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.White
        Me.btn_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_9.Location = New System.Drawing.Point(149, 88)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(64, 62)
        Me.btn_9.TabIndex = 186
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.White
        Me.btn_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_4.Location = New System.Drawing.Point(17, 152)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(64, 62)
        Me.btn_4.TabIndex = 187
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.White
        Me.btn_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_5.Location = New System.Drawing.Point(83, 152)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(64, 62)
        Me.btn_5.TabIndex = 188
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.White
        Me.btn_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_6.Location = New System.Drawing.Point(149, 152)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(64, 62)
        Me.btn_6.TabIndex = 189
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.White
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_1.Location = New System.Drawing.Point(17, 216)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(64, 62)
        Me.btn_1.TabIndex = 190
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.White
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_2.Location = New System.Drawing.Point(83, 216)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(64, 62)
        Me.btn_2.TabIndex = 191
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.White
        Me.btn_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_3.Location = New System.Drawing.Point(149, 216)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(64, 62)
        Me.btn_3.TabIndex = 192
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.White
        Me.btn_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_0.Location = New System.Drawing.Point(17, 280)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(130, 62)
        Me.btn_0.TabIndex = 193
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
        '
        'btn_komma
        '
        Me.btn_komma.BackColor = System.Drawing.Color.White
        Me.btn_komma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_komma.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_komma.Location = New System.Drawing.Point(149, 280)
        Me.btn_komma.Name = "btn_komma"
        Me.btn_komma.Size = New System.Drawing.Size(64, 62)
        Me.btn_komma.TabIndex = 194
        Me.btn_komma.Text = ","
        Me.btn_komma.UseVisualStyleBackColor = False
        '
        'btn_minus
        '
        Me.btn_minus.BackColor = System.Drawing.Color.White
        Me.btn_minus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_minus.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_minus.Location = New System.Drawing.Point(215, 152)
        Me.btn_minus.Name = "btn_minus"
        Me.btn_minus.Size = New System.Drawing.Size(64, 62)
        Me.btn_minus.TabIndex = 195
        Me.btn_minus.Text = "-"
        Me.btn_minus.UseVisualStyleBackColor = False
        '
        'btn_del
        '
        Me.btn_del.BackColor = System.Drawing.Color.White
        Me.btn_del.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_del.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_del.Location = New System.Drawing.Point(281, 152)
        Me.btn_del.Name = "btn_del"
        Me.btn_del.Size = New System.Drawing.Size(64, 62)
        Me.btn_del.TabIndex = 182
        Me.btn_del.Text = "DEL"
        Me.btn_del.UseVisualStyleBackColor = False
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_abbrechen.Location = New System.Drawing.Point(215, 216)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(131, 126)
        Me.btn_abbrechen.TabIndex = 183
        Me.btn_abbrechen.Text = "Abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'textbox_preis
        '
        Me.textbox_preis.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox_preis.Location = New System.Drawing.Point(215, 115)
        Me.textbox_preis.MaxLength = 7
        Me.textbox_preis.Name = "textbox_preis"
        Me.textbox_preis.Size = New System.Drawing.Size(130, 32)
        Me.textbox_preis.TabIndex = 181
        Me.textbox_preis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Artikel
        '
        Me.lbl_Artikel.AutoSize = True
        Me.lbl_Artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Artikel.Location = New System.Drawing.Point(10, 18)
        Me.lbl_Artikel.Name = "lbl_Artikel"
        Me.lbl_Artikel.Size = New System.Drawing.Size(340, 28)
        Me.lbl_Artikel.TabIndex = 196
        Me.lbl_Artikel.Text = "Preis für x KG Wiener Schnitzel"
        '
        'btn_ProzentOk
        '
        Me.btn_ProzentOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ProzentOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ProzentOk.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ProzentOk.ForeColor = System.Drawing.Color.White
        Me.btn_ProzentOk.Location = New System.Drawing.Point(352, 129)
        Me.btn_ProzentOk.Name = "btn_ProzentOk"
        Me.btn_ProzentOk.Size = New System.Drawing.Size(238, 213)
        Me.btn_ProzentOk.TabIndex = 199
        Me.btn_ProzentOk.Text = "Gewicht / Menge bestätigen"
        Me.btn_ProzentOk.UseVisualStyleBackColor = False
        '
        'Label_PreisProEinheit
        '
        Me.Label_PreisProEinheit.AutoSize = True
        Me.Label_PreisProEinheit.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_PreisProEinheit.Location = New System.Drawing.Point(13, 52)
        Me.Label_PreisProEinheit.Name = "Label_PreisProEinheit"
        Me.Label_PreisProEinheit.Size = New System.Drawing.Size(139, 19)
        Me.Label_PreisProEinheit.TabIndex = 200
        Me.Label_PreisProEinheit.Text = "25,00 pro Kilogramm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(219, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 19)
        Me.Label1.TabIndex = 201
        Me.Label1.Text = "Gewicht/Menge:"
        '
        'FRM_Mengeneingabe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(610, 357)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_PreisProEinheit)
        Me.Controls.Add(Me.btn_ProzentOk)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_7)
        Me.Controls.Add(Me.btn_8)
        Me.Controls.Add(Me.btn_9)
        Me.Controls.Add(Me.btn_4)
        Me.Controls.Add(Me.btn_5)
        Me.Controls.Add(Me.btn_6)
        Me.Controls.Add(Me.btn_1)
        Me.Controls.Add(Me.btn_2)
        Me.Controls.Add(Me.btn_3)
        Me.Controls.Add(Me.btn_0)
        Me.Controls.Add(Me.btn_komma)
        Me.Controls.Add(Me.btn_minus)
        Me.Controls.Add(Me.btn_del)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.textbox_preis)
        Me.Controls.Add(Me.lbl_Artikel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_Mengeneingabe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Gewicht oder Menge eingeben"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents btn_7 As Button
    Friend WithEvents btn_8 As Button
    Friend WithEvents btn_9 As Button
    Friend WithEvents btn_4 As Button
    Friend WithEvents btn_5 As Button
    Friend WithEvents btn_6 As Button
    Friend WithEvents btn_1 As Button
    Friend WithEvents btn_2 As Button
    Friend WithEvents btn_3 As Button
    Friend WithEvents btn_0 As Button
    Friend WithEvents btn_komma As Button
    Friend WithEvents btn_minus As Button
    Friend WithEvents btn_del As Button
    Friend WithEvents btn_abbrechen As Button
    Friend WithEvents textbox_preis As TextBox
    Friend WithEvents lbl_Artikel As Label
    Friend WithEvents btn_ProzentOk As Button
    Friend WithEvents Label_PreisProEinheit As Label
    Friend WithEvents Label1 As Label
End Class
