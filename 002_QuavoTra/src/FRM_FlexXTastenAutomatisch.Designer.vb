<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_FlexXTastenAutomatisch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_FlexXTastenAutomatisch))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_Mitte = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Artikelgruppenoben = New System.Windows.Forms.RadioButton()
        Me.ArtikelgruppenUnten = New System.Windows.Forms.RadioButton()
        Me.btn_automatischbefuellen = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button_abbrechen = New System.Windows.Forms.Button()
        Me.CheckBox_EbeneNullBeibehalten = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(12, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(258, 19)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Wählen Sie bitte das gewünschte Layout"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(313, 28)
        Me.Label17.TabIndex = 186
        Me.Label17.Text = "Tasten automatisch befüllen"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label_Mitte)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Location = New System.Drawing.Point(19, 110)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(306, 168)
        Me.Panel1.TabIndex = 187
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(276, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 28)
        Me.Label3.TabIndex = 195
        Me.Label3.Text = "0"
        '
        'Label_Mitte
        '
        Me.Label_Mitte.AutoSize = True
        Me.Label_Mitte.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Mitte.Location = New System.Drawing.Point(110, 75)
        Me.Label_Mitte.Name = "Label_Mitte"
        Me.Label_Mitte.Size = New System.Drawing.Size(150, 38)
        Me.Label_Mitte.TabIndex = 194
        Me.Label_Mitte.Text = "Startseite " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Artikel bleiben erhalten"
        Me.Label_Mitte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Location = New System.Drawing.Point(-1, 31)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(81, 136)
        Me.Panel5.TabIndex = 191
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(55, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 28)
        Me.Label10.TabIndex = 196
        Me.Label10.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label8.Location = New System.Drawing.Point(0, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 57)
        Me.Label8.TabIndex = 196
        Me.Label8.Text = "Funktionen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bleiben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gleich"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(-1, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(81, 65)
        Me.Panel2.TabIndex = 193
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Location = New System.Drawing.Point(-1, -1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(306, 33)
        Me.Panel4.TabIndex = 190
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(280, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 28)
        Me.Label13.TabIndex = 199
        Me.Label13.Text = "2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(88, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 19)
        Me.Label1.TabIndex = 193
        Me.Label1.Text = "Menütasten (Artikelgruppen)"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(-1, -1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(81, 33)
        Me.Panel6.TabIndex = 192
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Panel9)
        Me.Panel3.Location = New System.Drawing.Point(346, 110)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(306, 168)
        Me.Panel3.TabIndex = 188
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(276, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 28)
        Me.Label9.TabIndex = 196
        Me.Label9.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(99, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(186, 19)
        Me.Label7.TabIndex = 193
        Me.Label7.Text = "Menütasten (Artikelgruppen)"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Location = New System.Drawing.Point(-1, 31)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(81, 136)
        Me.Panel7.TabIndex = 191
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(51, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 28)
        Me.Label11.TabIndex = 197
        Me.Label11.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(1, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 57)
        Me.Label6.TabIndex = 195
        Me.Label6.Text = "Funktionen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bleiben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gleich"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(-1, 70)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(81, 65)
        Me.Panel8.TabIndex = 193
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Location = New System.Drawing.Point(-1, -1)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(306, 33)
        Me.Panel9.TabIndex = 190
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(277, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 28)
        Me.Label12.TabIndex = 198
        Me.Label12.Text = "2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(86, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(192, 19)
        Me.Label4.TabIndex = 196
        Me.Label4.Text = "Hauptmenü Grundfunktionen"
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(-1, -1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(81, 33)
        Me.Panel10.TabIndex = 192
        '
        'Artikelgruppenoben
        '
        Me.Artikelgruppenoben.AutoSize = True
        Me.Artikelgruppenoben.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Artikelgruppenoben.Location = New System.Drawing.Point(17, 81)
        Me.Artikelgruppenoben.Name = "Artikelgruppenoben"
        Me.Artikelgruppenoben.Size = New System.Drawing.Size(254, 23)
        Me.Artikelgruppenoben.TabIndex = 190
        Me.Artikelgruppenoben.TabStop = True
        Me.Artikelgruppenoben.Text = "wenige Artikelgruppen > Menü oben"
        Me.Artikelgruppenoben.UseVisualStyleBackColor = True
        '
        'ArtikelgruppenUnten
        '
        Me.ArtikelgruppenUnten.AutoSize = True
        Me.ArtikelgruppenUnten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ArtikelgruppenUnten.Location = New System.Drawing.Point(346, 81)
        Me.ArtikelgruppenUnten.Name = "ArtikelgruppenUnten"
        Me.ArtikelgruppenUnten.Size = New System.Drawing.Size(245, 23)
        Me.ArtikelgruppenUnten.TabIndex = 191
        Me.ArtikelgruppenUnten.TabStop = True
        Me.ArtikelgruppenUnten.Text = "viele Artikelgruppen > Menü rechts"
        Me.ArtikelgruppenUnten.UseVisualStyleBackColor = True
        '
        'btn_automatischbefuellen
        '
        Me.btn_automatischbefuellen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_automatischbefuellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_automatischbefuellen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_automatischbefuellen.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.btn_automatischbefuellen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_automatischbefuellen.Location = New System.Drawing.Point(19, 318)
        Me.btn_automatischbefuellen.Name = "btn_automatischbefuellen"
        Me.btn_automatischbefuellen.Size = New System.Drawing.Size(306, 35)
        Me.btn_automatischbefuellen.TabIndex = 192
        Me.btn_automatischbefuellen.Text = " Tasten automatisch befüllen"
        Me.btn_automatischbefuellen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_automatischbefuellen.UseVisualStyleBackColor = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(414, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 3
        Me.pic_bonitflexX.TabStop = False
        '
        'Button_abbrechen
        '
        Me.Button_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_abbrechen.Location = New System.Drawing.Point(470, 318)
        Me.Button_abbrechen.Name = "Button_abbrechen"
        Me.Button_abbrechen.Size = New System.Drawing.Size(182, 35)
        Me.Button_abbrechen.TabIndex = 193
        Me.Button_abbrechen.Text = "abbrechen"
        Me.Button_abbrechen.UseVisualStyleBackColor = True
        '
        'CheckBox_EbeneNullBeibehalten
        '
        Me.CheckBox_EbeneNullBeibehalten.AutoSize = True
        Me.CheckBox_EbeneNullBeibehalten.Checked = True
        Me.CheckBox_EbeneNullBeibehalten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_EbeneNullBeibehalten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_EbeneNullBeibehalten.Location = New System.Drawing.Point(19, 284)
        Me.CheckBox_EbeneNullBeibehalten.Name = "CheckBox_EbeneNullBeibehalten"
        Me.CheckBox_EbeneNullBeibehalten.Size = New System.Drawing.Size(261, 23)
        Me.CheckBox_EbeneNullBeibehalten.TabIndex = 194
        Me.CheckBox_EbeneNullBeibehalten.Text = "Tasten im Startbereich (0) beibehalten"
        Me.CheckBox_EbeneNullBeibehalten.UseVisualStyleBackColor = True
        '
        'FRM_FlexXTastenAutomatisch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(673, 371)
        Me.Controls.Add(Me.CheckBox_EbeneNullBeibehalten)
        Me.Controls.Add(Me.Button_abbrechen)
        Me.Controls.Add(Me.btn_automatischbefuellen)
        Me.Controls.Add(Me.ArtikelgruppenUnten)
        Me.Controls.Add(Me.Artikelgruppenoben)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_FlexXTastenAutomatisch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - automatische Touchtastenbefüllung"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label_Mitte As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Artikelgruppenoben As RadioButton
    Friend WithEvents ArtikelgruppenUnten As RadioButton
    Friend WithEvents btn_automatischbefuellen As Button
    Friend WithEvents Button_abbrechen As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents CheckBox_EbeneNullBeibehalten As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
End Class
