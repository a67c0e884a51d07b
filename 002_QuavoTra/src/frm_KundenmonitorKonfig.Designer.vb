<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_KundenmonitorKonfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_KundenmonitorKonfig))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ComboBox_Bildschirm = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox_aktiv = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel_Farbe2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel_Farbe1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_BilderPfad = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Intervall = New System.Windows.Forms.ComboBox()
        Me.CheckBox_keinStandardbild = New System.Windows.Forms.CheckBox()
        Me.CheckBox_nurSlideshow = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_font = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_Vorschau = New System.Windows.Forms.Button()
        Me.btn_durchsuchen = New System.Windows.Forms.Button()
        Me.TextBox_StandardText1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_StandardText2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox_Bildschirm
        '
        Me.ComboBox_Bildschirm.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Bildschirm.FormattingEnabled = True
        Me.ComboBox_Bildschirm.Location = New System.Drawing.Point(236, 103)
        Me.ComboBox_Bildschirm.Name = "ComboBox_Bildschirm"
        Me.ComboBox_Bildschirm.Size = New System.Drawing.Size(444, 27)
        Me.ComboBox_Bildschirm.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(13, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(203, 19)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Ausgabe auf diesem Bildschirm:"
        '
        'CheckBox_aktiv
        '
        Me.CheckBox_aktiv.AutoSize = True
        Me.CheckBox_aktiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_aktiv.Location = New System.Drawing.Point(17, 71)
        Me.CheckBox_aktiv.Name = "CheckBox_aktiv"
        Me.CheckBox_aktiv.Size = New System.Drawing.Size(169, 23)
        Me.CheckBox_aktiv.TabIndex = 119
        Me.CheckBox_aktiv.Text = "LCD Anzeige aktivieren"
        Me.CheckBox_aktiv.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(13, 208)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(140, 19)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Schriftart und Größe:"
        '
        'Panel_Farbe2
        '
        Me.Panel_Farbe2.BackColor = System.Drawing.Color.White
        Me.Panel_Farbe2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Farbe2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Farbe2.Location = New System.Drawing.Point(236, 172)
        Me.Panel_Farbe2.Name = "Panel_Farbe2"
        Me.Panel_Farbe2.Size = New System.Drawing.Size(93, 30)
        Me.Panel_Farbe2.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(12, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 19)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Hintergrundfarbe:"
        '
        'Panel_Farbe1
        '
        Me.Panel_Farbe1.BackColor = System.Drawing.Color.Black
        Me.Panel_Farbe1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Farbe1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Farbe1.Location = New System.Drawing.Point(236, 136)
        Me.Panel_Farbe1.Name = "Panel_Farbe1"
        Me.Panel_Farbe1.Size = New System.Drawing.Size(93, 30)
        Me.Panel_Farbe1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(13, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Textfarbe:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(13, 272)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 19)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "Slideshow Ordner:"
        '
        'TextBox_BilderPfad
        '
        Me.TextBox_BilderPfad.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_BilderPfad.Location = New System.Drawing.Point(236, 269)
        Me.TextBox_BilderPfad.Name = "TextBox_BilderPfad"
        Me.TextBox_BilderPfad.Size = New System.Drawing.Size(322, 24)
        Me.TextBox_BilderPfad.TabIndex = 123
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(13, 303)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 19)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "Intervall in Sekunden:"
        '
        'ComboBox_Intervall
        '
        Me.ComboBox_Intervall.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Intervall.FormattingEnabled = True
        Me.ComboBox_Intervall.Items.AddRange(New Object() {"3", "5", "10", "15", "20", "30", "60"})
        Me.ComboBox_Intervall.Location = New System.Drawing.Point(236, 300)
        Me.ComboBox_Intervall.Name = "ComboBox_Intervall"
        Me.ComboBox_Intervall.Size = New System.Drawing.Size(60, 27)
        Me.ComboBox_Intervall.TabIndex = 126
        Me.ComboBox_Intervall.Text = "10"
        '
        'CheckBox_keinStandardbild
        '
        Me.CheckBox_keinStandardbild.AutoSize = True
        Me.CheckBox_keinStandardbild.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_keinStandardbild.Location = New System.Drawing.Point(236, 364)
        Me.CheckBox_keinStandardbild.Name = "CheckBox_keinStandardbild"
        Me.CheckBox_keinStandardbild.Size = New System.Drawing.Size(321, 23)
        Me.CheckBox_keinStandardbild.TabIndex = 120
        Me.CheckBox_keinStandardbild.Text = "Slideshow auch während der Buchungen zeigen"
        Me.CheckBox_keinStandardbild.UseVisualStyleBackColor = True
        '
        'CheckBox_nurSlideshow
        '
        Me.CheckBox_nurSlideshow.AutoSize = True
        Me.CheckBox_nurSlideshow.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_nurSlideshow.Location = New System.Drawing.Point(236, 335)
        Me.CheckBox_nurSlideshow.Name = "CheckBox_nurSlideshow"
        Me.CheckBox_nurSlideshow.Size = New System.Drawing.Size(239, 23)
        Me.CheckBox_nurSlideshow.TabIndex = 127
        Me.CheckBox_nurSlideshow.Text = "Nur Slideshow - keine Textanzeige"
        Me.CheckBox_nurSlideshow.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(354, 28)
        Me.Label8.TabIndex = 193
        Me.Label8.Text = "Kundenmonitor - Werbeanzeige"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bildschirmerweitern
        Me.PictureBox1.Location = New System.Drawing.Point(480, 134)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 197
        Me.PictureBox1.TabStop = False
        '
        'btn_font
        '
        Me.btn_font.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_font.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_font.Image = My.Resources.Resources.pencil
        Me.btn_font.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_font.Location = New System.Drawing.Point(236, 208)
        Me.btn_font.Name = "btn_font"
        Me.btn_font.Size = New System.Drawing.Size(444, 54)
        Me.btn_font.TabIndex = 11
        Me.btn_font.Text = " Schriftart ändern"
        Me.btn_font.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_font.UseVisualStyleBackColor = True
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(442, 9)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 194
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_Vorschau
        '
        Me.btn_Vorschau.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Vorschau.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Vorschau.Image = My.Resources.Resources.foto
        Me.btn_Vorschau.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Vorschau.Location = New System.Drawing.Point(236, 469)
        Me.btn_Vorschau.Name = "btn_Vorschau"
        Me.btn_Vorschau.Size = New System.Drawing.Size(444, 35)
        Me.btn_Vorschau.TabIndex = 124
        Me.btn_Vorschau.Text = " speichern && Änderungen nach Neustart anwenden"
        Me.btn_Vorschau.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Vorschau.UseVisualStyleBackColor = False
        '
        'btn_durchsuchen
        '
        Me.btn_durchsuchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_durchsuchen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_durchsuchen.Image = My.Resources.Resources.foldericon
        Me.btn_durchsuchen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_durchsuchen.Location = New System.Drawing.Point(574, 269)
        Me.btn_durchsuchen.Name = "btn_durchsuchen"
        Me.btn_durchsuchen.Size = New System.Drawing.Size(106, 25)
        Me.btn_durchsuchen.TabIndex = 121
        Me.btn_durchsuchen.Text = " ändern"
        Me.btn_durchsuchen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_durchsuchen.UseVisualStyleBackColor = True
        '
        'TextBox_StandardText1
        '
        Me.TextBox_StandardText1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_StandardText1.Location = New System.Drawing.Point(235, 393)
        Me.TextBox_StandardText1.Name = "TextBox_StandardText1"
        Me.TextBox_StandardText1.Size = New System.Drawing.Size(445, 24)
        Me.TextBox_StandardText1.TabIndex = 199
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(12, 396)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 19)
        Me.Label4.TabIndex = 198
        Me.Label4.Text = "Standard-Anzeigetext Zeile 1:"
        '
        'TextBox_StandardText2
        '
        Me.TextBox_StandardText2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_StandardText2.Location = New System.Drawing.Point(235, 423)
        Me.TextBox_StandardText2.Name = "TextBox_StandardText2"
        Me.TextBox_StandardText2.Size = New System.Drawing.Size(445, 24)
        Me.TextBox_StandardText2.TabIndex = 201
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(12, 426)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(190, 19)
        Me.Label6.TabIndex = 200
        Me.Label6.Text = "Standard-Anzeigetext Zeile 2:"
        '
        'frm_KundenmonitorKonfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(702, 516)
        Me.Controls.Add(Me.TextBox_StandardText2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_StandardText1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_font)
        Me.Controls.Add(Me.ComboBox_Bildschirm)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel_Farbe2)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel_Farbe1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBox_nurSlideshow)
        Me.Controls.Add(Me.CheckBox_keinStandardbild)
        Me.Controls.Add(Me.ComboBox_Intervall)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_Vorschau)
        Me.Controls.Add(Me.TextBox_BilderPfad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_durchsuchen)
        Me.Controls.Add(Me.CheckBox_aktiv)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_KundenmonitorKonfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Kundenmonitor / Werbeanzeige"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ComboBox_Bildschirm As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents CheckBox_aktiv As CheckBox
    Friend WithEvents btn_font As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel_Farbe2 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel_Farbe1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents btn_durchsuchen As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_BilderPfad As TextBox
    Friend WithEvents btn_Vorschau As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox_Intervall As ComboBox
    Friend WithEvents CheckBox_keinStandardbild As CheckBox
    Friend WithEvents CheckBox_nurSlideshow As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBox_StandardText1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox_StandardText2 As TextBox
    Friend WithEvents Label6 As Label
End Class
