<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Lizenzlaufzeit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Lizenzlaufzeit))
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label_Titel = New System.Windows.Forms.Label()
        Me.Label_Lizenznummer = New System.Windows.Forms.Label()
        Me.Label2_Subtext = New System.Windows.Forms.Label()
        Me.Button_VerlaengerungPruefen = New System.Windows.Forms.Button()
        Me.Button_Start = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label3_bestellen = New System.Windows.Forms.Label()
        Me.Button_Bestellen = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label30Text = New System.Windows.Forms.Label()
        Me.Label49Text = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Check = New System.Windows.Forms.PictureBox()
        Me.Button_Aendern = New System.Windows.Forms.Button()
        Me.Label2_Ueberziehung = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox_Lizenzmodul = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Check, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Lizenzmodul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(575, 21)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 310
        Me.pic_bonitflexX.TabStop = False
        '
        'Label_Titel
        '
        Me.Label_Titel.AutoSize = True
        Me.Label_Titel.BackColor = System.Drawing.Color.Transparent
        Me.Label_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Titel.Location = New System.Drawing.Point(24, 28)
        Me.Label_Titel.Name = "Label_Titel"
        Me.Label_Titel.Size = New System.Drawing.Size(448, 28)
        Me.Label_Titel.TabIndex = 312
        Me.Label_Titel.Text = "Ihre Nutzungslizenz läuft in 99 Tagen ab!"
        '
        'Label_Lizenznummer
        '
        Me.Label_Lizenznummer.AutoSize = True
        Me.Label_Lizenznummer.BackColor = System.Drawing.Color.Transparent
        Me.Label_Lizenznummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Lizenznummer.Location = New System.Drawing.Point(381, 139)
        Me.Label_Lizenznummer.Name = "Label_Lizenznummer"
        Me.Label_Lizenznummer.Size = New System.Drawing.Size(184, 22)
        Me.Label_Lizenznummer.TabIndex = 313
        Me.Label_Lizenznummer.Text = "99999-999999999-99"
        '
        'Label2_Subtext
        '
        Me.Label2_Subtext.BackColor = System.Drawing.Color.Transparent
        Me.Label2_Subtext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2_Subtext.Location = New System.Drawing.Point(25, 69)
        Me.Label2_Subtext.Name = "Label2_Subtext"
        Me.Label2_Subtext.Size = New System.Drawing.Size(788, 92)
        Me.Label2_Subtext.TabIndex = 314
        Me.Label2_Subtext.Text = resources.GetString("Label2_Subtext.Text")
        '
        'Button_VerlaengerungPruefen
        '
        Me.Button_VerlaengerungPruefen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_VerlaengerungPruefen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_VerlaengerungPruefen.Image = My.Resources.Resources.aktualisieren
        Me.Button_VerlaengerungPruefen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_VerlaengerungPruefen.Location = New System.Drawing.Point(29, 386)
        Me.Button_VerlaengerungPruefen.Name = "Button_VerlaengerungPruefen"
        Me.Button_VerlaengerungPruefen.Size = New System.Drawing.Size(219, 60)
        Me.Button_VerlaengerungPruefen.TabIndex = 315
        Me.Button_VerlaengerungPruefen.Text = " Verlängerung abrufen"
        Me.Button_VerlaengerungPruefen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_VerlaengerungPruefen.UseVisualStyleBackColor = True
        '
        'Button_Start
        '
        Me.Button_Start.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_Start.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Start.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Start.ForeColor = System.Drawing.Color.White
        Me.Button_Start.Location = New System.Drawing.Point(526, 386)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(259, 60)
        Me.Button_Start.TabIndex = 316
        Me.Button_Start.Text = "TorleVia FlexX PRO starten"
        Me.Button_Start.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(513, 199)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 171)
        Me.Panel1.TabIndex = 318
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(600, 189)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(84, 19)
        Me.Label49.TabIndex = 317
        Me.Label49.Text = "31-49 Tage"
        '
        'Label3_bestellen
        '
        Me.Label3_bestellen.AutoSize = True
        Me.Label3_bestellen.BackColor = System.Drawing.Color.Transparent
        Me.Label3_bestellen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3_bestellen.Location = New System.Drawing.Point(25, 123)
        Me.Label3_bestellen.Name = "Label3_bestellen"
        Me.Label3_bestellen.Size = New System.Drawing.Size(515, 38)
        Me.Label3_bestellen.TabIndex = 319
        Me.Label3_bestellen.Text = "Bitte bestellen Sie bei Ihrem Betreuer/Händler zeitgerecht eine Lizenzverlängerun" & _
    "g:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ihre Lizenznummer (bitte bei der Bestellung angeben): " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Button_Bestellen
        '
        Me.Button_Bestellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Bestellen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Bestellen.Image = My.Resources.Resources.fragezeichen
        Me.Button_Bestellen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Bestellen.Location = New System.Drawing.Point(575, 117)
        Me.Button_Bestellen.Name = "Button_Bestellen"
        Me.Button_Bestellen.Size = New System.Drawing.Size(238, 54)
        Me.Button_Bestellen.TabIndex = 320
        Me.Button_Bestellen.Text = " Lizenzverlängerung bestellen"
        Me.Button_Bestellen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Bestellen.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(307, 194)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(119, 19)
        Me.Label30.TabIndex = 321
        Me.Label30.Text = "30 Tage Reserve"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(61, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 19)
        Me.Label5.TabIndex = 322
        Me.Label5.Text = "Aufrechte Lizenz"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(256, 199)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 171)
        Me.Panel2.TabIndex = 323
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(38, 226)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(210, 144)
        Me.Label9.TabIndex = 324
        Me.Label9.Text = "Alle Programmfunktionen uneingeschränkt verfügbar."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label30Text
        '
        Me.Label30Text.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30Text.ForeColor = System.Drawing.Color.Black
        Me.Label30Text.Location = New System.Drawing.Point(276, 226)
        Me.Label30Text.Name = "Label30Text"
        Me.Label30Text.Size = New System.Drawing.Size(219, 109)
        Me.Label30Text.TabIndex = 325
        Me.Label30Text.Text = "Alle Programmfunktionen, ausgenommen XPLORE Mobilgeräte verfügbar."
        Me.Label30Text.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label49Text
        '
        Me.Label49Text.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49Text.ForeColor = System.Drawing.Color.Black
        Me.Label49Text.Location = New System.Drawing.Point(526, 226)
        Me.Label49Text.Name = "Label49Text"
        Me.Label49Text.Size = New System.Drawing.Size(287, 144)
        Me.Label49Text.TabIndex = 326
        Me.Label49Text.Text = "TorleVia FlexX PRO fällt in den Demomodus. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DEMO wird" & _
    " auf den Rechnungen angedruckt und die Endsummen durchgestrichen und Berichte v" & _
    "erfälscht ausgedruckt."
        Me.Label49Text.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.achtung
        Me.PictureBox1.Location = New System.Drawing.Point(707, 186)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(27, 27)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 328
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.gruenerhaken
        Me.PictureBox2.Location = New System.Drawing.Point(187, 194)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 23)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 329
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.gruenerhaken
        Me.PictureBox3.Location = New System.Drawing.Point(440, 194)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(30, 23)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 330
        Me.PictureBox3.TabStop = False
        '
        'PictureBox_Check
        '
        Me.PictureBox_Check.Image = My.Resources.Resources.gruenerhaken
        Me.PictureBox_Check.Location = New System.Drawing.Point(791, 401)
        Me.PictureBox_Check.Name = "PictureBox_Check"
        Me.PictureBox_Check.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox_Check.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Check.TabIndex = 332
        Me.PictureBox_Check.TabStop = False
        '
        'Button_Aendern
        '
        Me.Button_Aendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Aendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Aendern.Image = My.Resources.Resources.pencil
        Me.Button_Aendern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Aendern.Location = New System.Drawing.Point(269, 386)
        Me.Button_Aendern.Name = "Button_Aendern"
        Me.Button_Aendern.Size = New System.Drawing.Size(234, 60)
        Me.Button_Aendern.TabIndex = 334
        Me.Button_Aendern.Text = " Lizenznummer ändern"
        Me.Button_Aendern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Aendern.UseVisualStyleBackColor = True
        '
        'Label2_Ueberziehung
        '
        Me.Label2_Ueberziehung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2_Ueberziehung.ForeColor = System.Drawing.Color.Black
        Me.Label2_Ueberziehung.Location = New System.Drawing.Point(269, 348)
        Me.Label2_Ueberziehung.Name = "Label2_Ueberziehung"
        Me.Label2_Ueberziehung.Size = New System.Drawing.Size(234, 22)
        Me.Label2_Ueberziehung.TabIndex = 335
        Me.Label2_Ueberziehung.Text = "(30 Tage Überziehungsrahmen)"
        Me.Label2_Ueberziehung.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(29, 348)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 22)
        Me.Label1.TabIndex = 336
        Me.Label1.Text = "(Vollversion)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox_Lizenzmodul
        '
        Me.PictureBox_Lizenzmodul.Image = My.Resources.Resources.dongleUSBEinstecken
        Me.PictureBox_Lizenzmodul.Location = New System.Drawing.Point(483, 10)
        Me.PictureBox_Lizenzmodul.Name = "PictureBox_Lizenzmodul"
        Me.PictureBox_Lizenzmodul.Size = New System.Drawing.Size(82, 56)
        Me.PictureBox_Lizenzmodul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Lizenzmodul.TabIndex = 337
        Me.PictureBox_Lizenzmodul.TabStop = False
        Me.PictureBox_Lizenzmodul.Visible = False
        '
        'FRM_Lizenzlaufzeit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(838, 482)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox_Lizenzmodul)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2_Ueberziehung)
        Me.Controls.Add(Me.Button_Aendern)
        Me.Controls.Add(Me.PictureBox_Check)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label_Lizenznummer)
        Me.Controls.Add(Me.Label49Text)
        Me.Controls.Add(Me.Label30Text)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Button_Bestellen)
        Me.Controls.Add(Me.Label3_bestellen)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.Button_VerlaengerungPruefen)
        Me.Controls.Add(Me.Label2_Subtext)
        Me.Controls.Add(Me.Label_Titel)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_Lizenzlaufzeit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TorleVia FlexX PRO Lizenzhinweis"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Check, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Lizenzmodul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_bonitflexX As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Titel As System.Windows.Forms.Label
    Friend WithEvents Label_Lizenznummer As System.Windows.Forms.Label
    Friend WithEvents Label2_Subtext As System.Windows.Forms.Label
    Friend WithEvents Button_VerlaengerungPruefen As System.Windows.Forms.Button
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label3_bestellen As System.Windows.Forms.Label
    Friend WithEvents Button_Bestellen As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label30Text As System.Windows.Forms.Label
    Friend WithEvents Label49Text As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Check As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Aendern As System.Windows.Forms.Button
    Friend WithEvents Label2_Ueberziehung As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Lizenzmodul As PictureBox
End Class
