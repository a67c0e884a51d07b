<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SeriennummerEingabe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SeriennummerEingabe))
        Me.btn_demo = New System.Windows.Forms.Button()
        Me.lbl_DongleNummer = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_1 = New System.Windows.Forms.TextBox()
        Me.btn_Lizenzaktivieren = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox_Kassenbuch = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox_ZVT = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kuechendisplay = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hotel = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_WeitereModule = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_Gastroshop = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox_Aktualisieren = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckBox_SMS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Onlineshop = New System.Windows.Forms.CheckBox()
        Me.Button_VerlaengerungPruefen = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Aktualisieren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_demo
        '
        Me.btn_demo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_demo.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_demo.Location = New System.Drawing.Point(652, 211)
        Me.btn_demo.Name = "btn_demo"
        Me.btn_demo.Size = New System.Drawing.Size(122, 49)
        Me.btn_demo.TabIndex = 28
        Me.btn_demo.Text = "Demo starten"
        Me.btn_demo.UseVisualStyleBackColor = True
        '
        'lbl_DongleNummer
        '
        Me.lbl_DongleNummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_DongleNummer.ForeColor = System.Drawing.Color.Gray
        Me.lbl_DongleNummer.Location = New System.Drawing.Point(319, 101)
        Me.lbl_DongleNummer.Name = "lbl_DongleNummer"
        Me.lbl_DongleNummer.Size = New System.Drawing.Size(112, 18)
        Me.lbl_DongleNummer.TabIndex = 34
        Me.lbl_DongleNummer.Text = "Label4"
        Me.lbl_DongleNummer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(19, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(275, 38)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Bitte stecken Sie das USB-Lizenzmodul an" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und gebe" &
    "n die Nutzungslizenznummer ein. "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(184, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(84, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "-"
        '
        'TextBox_3
        '
        Me.TextBox_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_3.Location = New System.Drawing.Point(198, 91)
        Me.TextBox_3.MaxLength = 2
        Me.TextBox_3.Name = "TextBox_3"
        Me.TextBox_3.Size = New System.Drawing.Size(27, 28)
        Me.TextBox_3.TabIndex = 30
        Me.TextBox_3.Text = "00"
        Me.TextBox_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_2
        '
        Me.TextBox_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_2.Location = New System.Drawing.Point(97, 91)
        Me.TextBox_2.MaxLength = 8
        Me.TextBox_2.Name = "TextBox_2"
        Me.TextBox_2.Size = New System.Drawing.Size(83, 28)
        Me.TextBox_2.TabIndex = 29
        Me.TextBox_2.Text = "00000000"
        Me.TextBox_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_1
        '
        Me.TextBox_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_1.Location = New System.Drawing.Point(23, 91)
        Me.TextBox_1.MaxLength = 5
        Me.TextBox_1.Name = "TextBox_1"
        Me.TextBox_1.Size = New System.Drawing.Size(56, 28)
        Me.TextBox_1.TabIndex = 28
        Me.TextBox_1.Text = "99999"
        Me.TextBox_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_Lizenzaktivieren
        '
        Me.btn_Lizenzaktivieren.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Lizenzaktivieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Lizenzaktivieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Lizenzaktivieren.ForeColor = System.Drawing.Color.White
        Me.btn_Lizenzaktivieren.Location = New System.Drawing.Point(23, 210)
        Me.btn_Lizenzaktivieren.Name = "btn_Lizenzaktivieren"
        Me.btn_Lizenzaktivieren.Size = New System.Drawing.Size(430, 51)
        Me.btn_Lizenzaktivieren.TabIndex = 27
        Me.btn_Lizenzaktivieren.Text = "Lizenz als Vollversion verwenden"
        Me.btn_Lizenzaktivieren.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.QuavoTra.My.Resources.Resources.dongleUSBEinstecken
        Me.PictureBox1.Location = New System.Drawing.Point(323, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(108, 77)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(482, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 19)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Optionale Module:"
        '
        'CheckBox_Kassenbuch
        '
        Me.CheckBox_Kassenbuch.AutoSize = True
        Me.CheckBox_Kassenbuch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Kassenbuch.Location = New System.Drawing.Point(486, 110)
        Me.CheckBox_Kassenbuch.Name = "CheckBox_Kassenbuch"
        Me.CheckBox_Kassenbuch.Size = New System.Drawing.Size(101, 23)
        Me.CheckBox_Kassenbuch.TabIndex = 43
        Me.CheckBox_Kassenbuch.Text = "Kassenbuch"
        Me.CheckBox_Kassenbuch.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(459, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 171)
        Me.Panel1.TabIndex = 44
        '
        'CheckBox_ZVT
        '
        Me.CheckBox_ZVT.AutoSize = True
        Me.CheckBox_ZVT.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_ZVT.Location = New System.Drawing.Point(486, 138)
        Me.CheckBox_ZVT.Name = "CheckBox_ZVT"
        Me.CheckBox_ZVT.Size = New System.Drawing.Size(116, 23)
        Me.CheckBox_ZVT.TabIndex = 45
        Me.CheckBox_ZVT.Text = "ZVT-Terminals"
        Me.CheckBox_ZVT.UseVisualStyleBackColor = True
        '
        'CheckBox_Kuechendisplay
        '
        Me.CheckBox_Kuechendisplay.AutoSize = True
        Me.CheckBox_Kuechendisplay.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Kuechendisplay.Location = New System.Drawing.Point(486, 167)
        Me.CheckBox_Kuechendisplay.Name = "CheckBox_Kuechendisplay"
        Me.CheckBox_Kuechendisplay.Size = New System.Drawing.Size(116, 23)
        Me.CheckBox_Kuechendisplay.TabIndex = 46
        Me.CheckBox_Kuechendisplay.Text = "Küchendisplay"
        Me.CheckBox_Kuechendisplay.UseVisualStyleBackColor = True
        '
        'CheckBox_Hotel
        '
        Me.CheckBox_Hotel.AutoSize = True
        Me.CheckBox_Hotel.Checked = True
        Me.CheckBox_Hotel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Hotel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Hotel.Location = New System.Drawing.Point(623, 110)
        Me.CheckBox_Hotel.Name = "CheckBox_Hotel"
        Me.CheckBox_Hotel.Size = New System.Drawing.Size(133, 23)
        Me.CheckBox_Hotel.TabIndex = 47
        Me.CheckBox_Hotel.Text = "Hotelanbindung*"
        Me.CheckBox_Hotel.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(482, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 19)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Weitere Module:"
        '
        'TextBox_WeitereModule
        '
        Me.TextBox_WeitereModule.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_WeitereModule.Location = New System.Drawing.Point(623, 75)
        Me.TextBox_WeitereModule.MaxLength = 20
        Me.TextBox_WeitereModule.Name = "TextBox_WeitereModule"
        Me.TextBox_WeitereModule.Size = New System.Drawing.Size(124, 24)
        Me.TextBox_WeitereModule.TabIndex = 51
        Me.TextBox_WeitereModule.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(19, 147)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(418, 38)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Zur Aktivierung der Vollversion klicken Sie auf ""Lizenz verwenden""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zur Verwe" &
    "ndung als Demoversion klicken Sie auf 'Demo starten'."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(482, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 19)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Gastro Online Shop:"
        '
        'TextBox_Gastroshop
        '
        Me.TextBox_Gastroshop.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Gastroshop.Location = New System.Drawing.Point(623, 46)
        Me.TextBox_Gastroshop.MaxLength = 20
        Me.TextBox_Gastroshop.Name = "TextBox_Gastroshop"
        Me.TextBox_Gastroshop.Size = New System.Drawing.Size(148, 24)
        Me.TextBox_Gastroshop.TabIndex = 54
        Me.TextBox_Gastroshop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.LinkLabel1.Location = New System.Drawing.Point(19, 276)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(347, 19)
        Me.LinkLabel1.TabIndex = 56
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "TorleVia FlexX PRO Lizenz und Zusatzmodule erwerben ..."
        '
        'PictureBox_Aktualisieren
        '
        Me.PictureBox_Aktualisieren.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.PictureBox_Aktualisieren.Location = New System.Drawing.Point(753, 80)
        Me.PictureBox_Aktualisieren.Name = "PictureBox_Aktualisieren"
        Me.PictureBox_Aktualisieren.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Aktualisieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Aktualisieren.TabIndex = 57
        Me.PictureBox_Aktualisieren.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(579, 276)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(195, 19)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "* Module dauerhaft kostenfrei"
        '
        'CheckBox_SMS
        '
        Me.CheckBox_SMS.AutoSize = True
        Me.CheckBox_SMS.Checked = True
        Me.CheckBox_SMS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_SMS.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_SMS.Location = New System.Drawing.Point(623, 138)
        Me.CheckBox_SMS.Name = "CheckBox_SMS"
        Me.CheckBox_SMS.Size = New System.Drawing.Size(120, 23)
        Me.CheckBox_SMS.TabIndex = 59
        Me.CheckBox_SMS.Text = "SMS Gateway*"
        Me.CheckBox_SMS.UseVisualStyleBackColor = True
        '
        'CheckBox_Onlineshop
        '
        Me.CheckBox_Onlineshop.AutoSize = True
        Me.CheckBox_Onlineshop.Checked = True
        Me.CheckBox_Onlineshop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Onlineshop.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Onlineshop.Location = New System.Drawing.Point(623, 167)
        Me.CheckBox_Onlineshop.Name = "CheckBox_Onlineshop"
        Me.CheckBox_Onlineshop.Size = New System.Drawing.Size(144, 23)
        Me.CheckBox_Onlineshop.TabIndex = 60
        Me.CheckBox_Onlineshop.Text = "Onlineshopexport*"
        Me.CheckBox_Onlineshop.UseVisualStyleBackColor = True
        '
        'Button_VerlaengerungPruefen
        '
        Me.Button_VerlaengerungPruefen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_VerlaengerungPruefen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_VerlaengerungPruefen.Image = Global.QuavoTra.My.Resources.Resources.fragezeichen
        Me.Button_VerlaengerungPruefen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_VerlaengerungPruefen.Location = New System.Drawing.Point(459, 211)
        Me.Button_VerlaengerungPruefen.Name = "Button_VerlaengerungPruefen"
        Me.Button_VerlaengerungPruefen.Size = New System.Drawing.Size(187, 49)
        Me.Button_VerlaengerungPruefen.TabIndex = 61
        Me.Button_VerlaengerungPruefen.Text = " Verlängerung prüfen"
        Me.Button_VerlaengerungPruefen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_VerlaengerungPruefen.UseVisualStyleBackColor = True
        '
        'frm_SeriennummerEingabe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(793, 309)
        Me.Controls.Add(Me.Button_VerlaengerungPruefen)
        Me.Controls.Add(Me.CheckBox_Onlineshop)
        Me.Controls.Add(Me.CheckBox_SMS)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox_Aktualisieren)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox_Gastroshop)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_WeitereModule)
        Me.Controls.Add(Me.lbl_DongleNummer)
        Me.Controls.Add(Me.CheckBox_Hotel)
        Me.Controls.Add(Me.CheckBox_Kuechendisplay)
        Me.Controls.Add(Me.CheckBox_ZVT)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CheckBox_Kassenbuch)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btn_demo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_1)
        Me.Controls.Add(Me.TextBox_3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox_2)
        Me.Controls.Add(Me.btn_Lizenzaktivieren)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_SeriennummerEingabe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Lizenzierung"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Aktualisieren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_demo As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_3 As TextBox
    Friend WithEvents TextBox_2 As TextBox
    Friend WithEvents TextBox_1 As TextBox
    Friend WithEvents btn_Lizenzaktivieren As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents lbl_DongleNummer As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents CheckBox_Kassenbuch As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents CheckBox_ZVT As CheckBox
    Friend WithEvents CheckBox_Kuechendisplay As CheckBox
    Friend WithEvents CheckBox_Hotel As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_WeitereModule As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox_Gastroshop As TextBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents PictureBox_Aktualisieren As PictureBox
    Friend WithEvents Label9 As Label
    Friend WithEvents CheckBox_SMS As CheckBox
    Friend WithEvents CheckBox_Onlineshop As CheckBox
    Friend WithEvents Button_VerlaengerungPruefen As Button
End Class
