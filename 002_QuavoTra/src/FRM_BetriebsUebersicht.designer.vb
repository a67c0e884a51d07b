<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_BetriebsUebersicht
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_BetriebsUebersicht))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_node = New System.Windows.Forms.Label()
        Me.Label_Zahlarten = New System.Windows.Forms.Label()
        Me.Label_ZahlartenSummen = New System.Windows.Forms.Label()
        Me.Label_Gesamtsumme = New System.Windows.Forms.Label()
        Me.Label_Infos = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        Me.Panel_Unten = New System.Windows.Forms.Panel()
        Me.DateTimePicker_SMS = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_SMSTaeglich = New System.Windows.Forms.CheckBox()
        Me.Button_SMS = New System.Windows.Forms.Button()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Unten.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(23, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(197, 28)
        Me.Label8.TabIndex = 384
        Me.Label8.Text = "Betriebsübersicht"
        '
        'lbl_node
        '
        Me.lbl_node.AutoSize = True
        Me.lbl_node.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_node.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_node.Location = New System.Drawing.Point(24, 117)
        Me.lbl_node.Name = "lbl_node"
        Me.lbl_node.Size = New System.Drawing.Size(106, 19)
        Me.lbl_node.TabIndex = 385
        Me.lbl_node.Text = "Gesamtumsatz"
        '
        'Label_Zahlarten
        '
        Me.Label_Zahlarten.AutoSize = True
        Me.Label_Zahlarten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Zahlarten.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label_Zahlarten.Location = New System.Drawing.Point(24, 144)
        Me.Label_Zahlarten.Name = "Label_Zahlarten"
        Me.Label_Zahlarten.Size = New System.Drawing.Size(76, 76)
        Me.Label_Zahlarten.TabIndex = 386
        Me.Label_Zahlarten.Text = "Bar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kreditkarte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "EC-Karte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sonstige"
        '
        'Label_ZahlartenSummen
        '
        Me.Label_ZahlartenSummen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_ZahlartenSummen.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label_ZahlartenSummen.Location = New System.Drawing.Point(226, 144)
        Me.Label_ZahlartenSummen.Name = "Label_ZahlartenSummen"
        Me.Label_ZahlartenSummen.Size = New System.Drawing.Size(86, 76)
        Me.Label_ZahlartenSummen.TabIndex = 388
        Me.Label_ZahlartenSummen.Text = "0,00 €" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0,00 €" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0,00 €" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0,00 €"
        Me.Label_ZahlartenSummen.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Gesamtsumme
        '
        Me.Label_Gesamtsumme.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Gesamtsumme.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label_Gesamtsumme.Location = New System.Drawing.Point(226, 117)
        Me.Label_Gesamtsumme.Name = "Label_Gesamtsumme"
        Me.Label_Gesamtsumme.Size = New System.Drawing.Size(86, 24)
        Me.Label_Gesamtsumme.TabIndex = 389
        Me.Label_Gesamtsumme.Text = "0,00 €"
        Me.Label_Gesamtsumme.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Infos
        '
        Me.Label_Infos.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Infos.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label_Infos.Location = New System.Drawing.Point(146, 35)
        Me.Label_Infos.Name = "Label_Infos"
        Me.Label_Infos.Size = New System.Drawing.Size(164, 170)
        Me.Label_Infos.TabIndex = 392
        Me.Label_Infos.Text = "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0,00 €" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0,00 €" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "34001-000000000-00" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3658 Tage"
        Me.Label_Infos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(22, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 152)
        Me.Label5.TabIndex = 391
        Me.Label5.Text = "Anzahl Rechnungen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Warenkorb Ø" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Offene" &
    " Tische" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Offene Tischsummen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lizenz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lizenzla" &
    "ufzeit"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(22, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 19)
        Me.Label6.TabIndex = 390
        Me.Label6.Text = "Allgemeine Informationen"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(28, 19)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 394
        Me.pic_bonitflexX.TabStop = False
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.BackColor = System.Drawing.Color.OrangeRed
        Me.Button_Schliessen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Schliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Schliessen.ForeColor = System.Drawing.Color.White
        Me.Button_Schliessen.Image = My.Resources.Resources.undo_roterhintergrund
        Me.Button_Schliessen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Schliessen.Location = New System.Drawing.Point(134, 208)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(176, 50)
        Me.Button_Schliessen.TabIndex = 0
        Me.Button_Schliessen.Text = " schließen"
        Me.Button_Schliessen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Schliessen.UseVisualStyleBackColor = False
        '
        'Panel_Unten
        '
        Me.Panel_Unten.Controls.Add(Me.DateTimePicker_SMS)
        Me.Panel_Unten.Controls.Add(Me.CheckBox_SMSTaeglich)
        Me.Panel_Unten.Controls.Add(Me.Button_SMS)
        Me.Panel_Unten.Controls.Add(Me.Button_Schliessen)
        Me.Panel_Unten.Controls.Add(Me.Label5)
        Me.Panel_Unten.Controls.Add(Me.Label6)
        Me.Panel_Unten.Controls.Add(Me.Label_Infos)
        Me.Panel_Unten.Location = New System.Drawing.Point(2, 256)
        Me.Panel_Unten.Name = "Panel_Unten"
        Me.Panel_Unten.Size = New System.Drawing.Size(330, 297)
        Me.Panel_Unten.TabIndex = 395
        '
        'DateTimePicker_SMS
        '
        Me.DateTimePicker_SMS.CalendarForeColor = System.Drawing.Color.Maroon
        Me.DateTimePicker_SMS.CalendarTitleForeColor = System.Drawing.Color.Maroon
        Me.DateTimePicker_SMS.CustomFormat = ""
        Me.DateTimePicker_SMS.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_SMS.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker_SMS.Location = New System.Drawing.Point(228, 262)
        Me.DateTimePicker_SMS.Name = "DateTimePicker_SMS"
        Me.DateTimePicker_SMS.ShowUpDown = True
        Me.DateTimePicker_SMS.Size = New System.Drawing.Size(80, 24)
        Me.DateTimePicker_SMS.TabIndex = 396
        Me.DateTimePicker_SMS.TabStop = False
        '
        'CheckBox_SMSTaeglich
        '
        Me.CheckBox_SMSTaeglich.AutoSize = True
        Me.CheckBox_SMSTaeglich.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_SMSTaeglich.Location = New System.Drawing.Point(26, 264)
        Me.CheckBox_SMSTaeglich.Name = "CheckBox_SMSTaeglich"
        Me.CheckBox_SMSTaeglich.Size = New System.Drawing.Size(152, 23)
        Me.CheckBox_SMSTaeglich.TabIndex = 2
        Me.CheckBox_SMSTaeglich.Text = "SMS Bericht täglich:"
        Me.CheckBox_SMSTaeglich.UseVisualStyleBackColor = True
        '
        'Button_SMS
        '
        Me.Button_SMS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_SMS.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SMS.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.Button_SMS.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SMS.Location = New System.Drawing.Point(26, 208)
        Me.Button_SMS.Name = "Button_SMS"
        Me.Button_SMS.Size = New System.Drawing.Size(102, 50)
        Me.Button_SMS.TabIndex = 1
        Me.Button_SMS.Text = " SMS"
        Me.Button_SMS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SMS.UseVisualStyleBackColor = True
        '
        'FRM_BetriebsUebersicht
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(338, 626)
        Me.Controls.Add(Me.Panel_Unten)
        Me.Controls.Add(Me.Label_Zahlarten)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label_Gesamtsumme)
        Me.Controls.Add(Me.Label_ZahlartenSummen)
        Me.Controls.Add(Me.lbl_node)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_BetriebsUebersicht"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO Betriebsübersicht"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Unten.ResumeLayout(False)
        Me.Panel_Unten.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As Label
    Friend WithEvents lbl_node As Label
    Friend WithEvents Label_Zahlarten As Label
    Friend WithEvents Label_ZahlartenSummen As Label
    Friend WithEvents Label_Gesamtsumme As Label
    Friend WithEvents Label_Infos As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Button_Schliessen As Button
    Friend WithEvents Panel_Unten As Panel
    Friend WithEvents Button_SMS As Button
    Friend WithEvents CheckBox_SMSTaeglich As CheckBox
    Friend WithEvents DateTimePicker_SMS As DateTimePicker
End Class
