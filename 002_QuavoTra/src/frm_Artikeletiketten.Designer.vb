<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Artikeletiketten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Artikeletiketten))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_warnung = New System.Windows.Forms.Label()
        Me.ComboBox_drucker = New System.Windows.Forms.ComboBox()
        Me.ComboBox_formulartyp = New System.Windows.Forms.ComboBox()
        Me.TextBox_breite = New System.Windows.Forms.TextBox()
        Me.TextBox_Linkerrand = New System.Windows.Forms.TextBox()
        Me.TextBox_Obererrand = New System.Windows.Forms.TextBox()
        Me.TextBox_Artikelnummer = New System.Windows.Forms.TextBox()
        Me.TextBox_Stueckzahl = New System.Windows.Forms.TextBox()
        Me.Begrenzungspanel = New System.Windows.Forms.Panel()
        Me.btn_Artikelsuchen = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Standardraender = New System.Windows.Forms.PictureBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_Etikettendrucken = New System.Windows.Forms.Button()
        Me.btn_vorschau = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Standardraender, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(602, 308)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(160, 35)
        Me.btn_schließen.TabIndex = 11
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(433, -29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(223, 25)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Gewählte Gutscheine:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, -29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 25)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Verfügbare Gutscheine:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(20, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 19)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Etikettendrucker:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(20, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 19)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "Formulartyp:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(20, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 19)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Etikettenbreite (cm):"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(20, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 19)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "Linker Rand (cm):"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(20, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 19)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Oberer Rand (cm):"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(20, 252)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 19)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "Etikettenanzahl:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(20, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 19)
        Me.Label11.TabIndex = 73
        Me.Label11.Text = "Artikelnummer:"
        '
        'lbl_warnung
        '
        Me.lbl_warnung.AutoSize = True
        Me.lbl_warnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_warnung.ForeColor = System.Drawing.Color.Red
        Me.lbl_warnung.Location = New System.Drawing.Point(163, 283)
        Me.lbl_warnung.Name = "lbl_warnung"
        Me.lbl_warnung.Size = New System.Drawing.Size(434, 19)
        Me.lbl_warnung.TabIndex = 13
        Me.lbl_warnung.Text = "Randeinstellung möglicherweise außerhalb des druckbaren Bereiches!"
        '
        'ComboBox_drucker
        '
        Me.ComboBox_drucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_drucker.FormattingEnabled = True
        Me.ComboBox_drucker.Location = New System.Drawing.Point(167, 63)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New System.Drawing.Size(269, 27)
        Me.ComboBox_drucker.TabIndex = 3
        '
        'ComboBox_formulartyp
        '
        Me.ComboBox_formulartyp.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_formulartyp.FormattingEnabled = True
        Me.ComboBox_formulartyp.Items.AddRange(New Object() {"Etikettenformular 1", "Etikettenformular 2", "Etikettenformular 3", "Etikettenformular 4", "Etiketten schmal 1"})
        Me.ComboBox_formulartyp.Location = New System.Drawing.Point(167, 123)
        Me.ComboBox_formulartyp.Name = "ComboBox_formulartyp"
        Me.ComboBox_formulartyp.Size = New System.Drawing.Size(269, 27)
        Me.ComboBox_formulartyp.TabIndex = 4
        Me.ComboBox_formulartyp.Text = "Etikettenformular 1"
        '
        'TextBox_breite
        '
        Me.TextBox_breite.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_breite.Location = New System.Drawing.Point(167, 162)
        Me.TextBox_breite.Name = "TextBox_breite"
        Me.TextBox_breite.Size = New System.Drawing.Size(65, 24)
        Me.TextBox_breite.TabIndex = 5
        Me.TextBox_breite.Text = "6"
        Me.TextBox_breite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Linkerrand
        '
        Me.TextBox_Linkerrand.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Linkerrand.Location = New System.Drawing.Point(167, 191)
        Me.TextBox_Linkerrand.Name = "TextBox_Linkerrand"
        Me.TextBox_Linkerrand.Size = New System.Drawing.Size(65, 24)
        Me.TextBox_Linkerrand.TabIndex = 6
        Me.TextBox_Linkerrand.Text = "0,5"
        Me.TextBox_Linkerrand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Obererrand
        '
        Me.TextBox_Obererrand.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Obererrand.Location = New System.Drawing.Point(167, 220)
        Me.TextBox_Obererrand.Name = "TextBox_Obererrand"
        Me.TextBox_Obererrand.Size = New System.Drawing.Size(65, 24)
        Me.TextBox_Obererrand.TabIndex = 7
        Me.TextBox_Obererrand.Text = "0,5"
        Me.TextBox_Obererrand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Artikelnummer
        '
        Me.TextBox_Artikelnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Artikelnummer.Location = New System.Drawing.Point(167, 95)
        Me.TextBox_Artikelnummer.Name = "TextBox_Artikelnummer"
        Me.TextBox_Artikelnummer.Size = New System.Drawing.Size(209, 24)
        Me.TextBox_Artikelnummer.TabIndex = 1
        '
        'TextBox_Stueckzahl
        '
        Me.TextBox_Stueckzahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Stueckzahl.Location = New System.Drawing.Point(167, 249)
        Me.TextBox_Stueckzahl.Name = "TextBox_Stueckzahl"
        Me.TextBox_Stueckzahl.Size = New System.Drawing.Size(65, 24)
        Me.TextBox_Stueckzahl.TabIndex = 8
        Me.TextBox_Stueckzahl.Text = "1"
        Me.TextBox_Stueckzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Begrenzungspanel
        '
        Me.Begrenzungspanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Begrenzungspanel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Begrenzungspanel.Location = New System.Drawing.Point(459, 63)
        Me.Begrenzungspanel.Name = "Begrenzungspanel"
        Me.Begrenzungspanel.Size = New System.Drawing.Size(303, 156)
        Me.Begrenzungspanel.TabIndex = 77
        '
        'btn_Artikelsuchen
        '
        Me.btn_Artikelsuchen.BackColor = System.Drawing.Color.White
        Me.btn_Artikelsuchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Artikelsuchen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Artikelsuchen.Location = New System.Drawing.Point(379, 95)
        Me.btn_Artikelsuchen.Name = "btn_Artikelsuchen"
        Me.btn_Artikelsuchen.Size = New System.Drawing.Size(57, 24)
        Me.btn_Artikelsuchen.TabIndex = 2
        Me.btn_Artikelsuchen.Text = "..."
        Me.btn_Artikelsuchen.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(272, 28)
        Me.Label8.TabIndex = 182
        Me.Label8.Text = "Artikeletiketten drucken"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.BO003QL550_21
        Me.PictureBox1.Location = New System.Drawing.Point(689, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(73, 45)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 185
        Me.PictureBox1.TabStop = False
        '
        'PictureBox_Standardraender
        '
        Me.PictureBox_Standardraender.Image = My.Resources.Resources.aktualisieren
        Me.PictureBox_Standardraender.Location = New System.Drawing.Point(254, 165)
        Me.PictureBox_Standardraender.Name = "PictureBox_Standardraender"
        Me.PictureBox_Standardraender.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Standardraender.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Standardraender.TabIndex = 184
        Me.PictureBox_Standardraender.TabStop = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(24, 308)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 181
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_Etikettendrucken
        '
        Me.btn_Etikettendrucken.BackColor = System.Drawing.Color.White
        Me.btn_Etikettendrucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Etikettendrucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Etikettendrucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_Etikettendrucken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Etikettendrucken.Location = New System.Drawing.Point(459, 238)
        Me.btn_Etikettendrucken.Name = "btn_Etikettendrucken"
        Me.btn_Etikettendrucken.Size = New System.Drawing.Size(303, 35)
        Me.btn_Etikettendrucken.TabIndex = 10
        Me.btn_Etikettendrucken.Text = " Etiketten drucken"
        Me.btn_Etikettendrucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Etikettendrucken.UseVisualStyleBackColor = False
        '
        'btn_vorschau
        '
        Me.btn_vorschau.BackColor = System.Drawing.Color.White
        Me.btn_vorschau.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_vorschau.Image = My.Resources.Resources.foto
        Me.btn_vorschau.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_vorschau.Location = New System.Drawing.Point(254, 238)
        Me.btn_vorschau.Name = "btn_vorschau"
        Me.btn_vorschau.Size = New System.Drawing.Size(182, 35)
        Me.btn_vorschau.TabIndex = 9
        Me.btn_vorschau.Text = " Vorschau"
        Me.btn_vorschau.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_vorschau.UseVisualStyleBackColor = False
        '
        'frm_Artikeletiketten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(785, 367)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox_Standardraender)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_Etikettendrucken)
        Me.Controls.Add(Me.lbl_warnung)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.btn_vorschau)
        Me.Controls.Add(Me.btn_Artikelsuchen)
        Me.Controls.Add(Me.Begrenzungspanel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox_Stueckzahl)
        Me.Controls.Add(Me.TextBox_Artikelnummer)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox_Obererrand)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_Linkerrand)
        Me.Controls.Add(Me.TextBox_breite)
        Me.Controls.Add(Me.ComboBox_formulartyp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox_drucker)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Artikeletiketten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TorleVia FlexX PRO - Artikeletiketten"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Standardraender, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btn_schließen As Button
    Friend WithEvents btn_Etikettendrucken As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents lbl_warnung As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents ComboBox_drucker As ComboBox
    Friend WithEvents ComboBox_formulartyp As ComboBox
    Friend WithEvents TextBox_breite As TextBox
    Friend WithEvents TextBox_Linkerrand As TextBox
    Friend WithEvents TextBox_Obererrand As TextBox
    Friend WithEvents TextBox_Artikelnummer As TextBox
    Friend WithEvents TextBox_Stueckzahl As TextBox
    Friend WithEvents Begrenzungspanel As Panel
    Friend WithEvents btn_Artikelsuchen As Button
    Friend WithEvents btn_vorschau As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents PictureBox_Standardraender As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
End Class
