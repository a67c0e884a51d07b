<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_importexport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_importexport))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_LandAT = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button_Dienstleistung = New System.Windows.Forms.Button()
        Me.Button_Restaurant = New System.Windows.Forms.Button()
        Me.Button_Handel = New System.Windows.Forms.Button()
        Me.Button_LandDE = New System.Windows.Forms.Button()
        Me.Button_LandCH = New System.Windows.Forms.Button()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(511, 391)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(241, 35)
        Me.btn_schließen.TabIndex = 28
        Me.btn_schließen.Text = "Funktion verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(783, 334)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(241, 54)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "Friseur, Masseur, Nagelstudio, Werkstatt, Juwelier, Arzt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(388, 313)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(364, 67)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Restaurant, Cafe, Bar, Bäckerei, Diskothek, Imbiss, Buffet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Grundsätzlich alle Unternehmensfo" &
    "rmen mit Tischbedienung."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 313)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(365, 67)
        Me.Label7.TabIndex = 99
        Me.Label7.Text = "Einzelhandel, Supermarkt, Boutique, Kiosk, Nahrungsmittel, Hofladen, Dienstleistung" &
    "en, Friseur, Massage"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(323, 28)
        Me.Label9.TabIndex = 190
        Me.Label9.Text = "1. Wählen Sie das Einsatzland"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(404, 28)
        Me.Label1.TabIndex = 192
        Me.Label1.Text = "2. Wählen Sie einen Demo-Datensatz"
        '
        'Button_LandAT
        '
        Me.Button_LandAT.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_LandAT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LandAT.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_LandAT.Image = My.Resources.Resources.flagge_at
        Me.Button_LandAT.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_LandAT.Location = New System.Drawing.Point(17, 61)
        Me.Button_LandAT.Name = "Button_LandAT"
        Me.Button_LandAT.Size = New System.Drawing.Size(241, 68)
        Me.Button_LandAT.TabIndex = 193
        Me.Button_LandAT.Text = " Österreich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 20% 10% 13% 0%"
        Me.Button_LandAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_LandAT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_LandAT.UseVisualStyleBackColor = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(17, 391)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 191
        Me.pic_bonitflexX.TabStop = False
        '
        'Button_Dienstleistung
        '
        Me.Button_Dienstleistung.BackColor = System.Drawing.Color.White
        Me.Button_Dienstleistung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Dienstleistung.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Button_Dienstleistung.Image = My.Resources.Resources.demodatenDienstleistung
        Me.Button_Dienstleistung.Location = New System.Drawing.Point(793, 198)
        Me.Button_Dienstleistung.Name = "Button_Dienstleistung"
        Me.Button_Dienstleistung.Size = New System.Drawing.Size(241, 120)
        Me.Button_Dienstleistung.TabIndex = 98
        Me.Button_Dienstleistung.Text = "Dienstleistung"
        Me.Button_Dienstleistung.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Dienstleistung.UseVisualStyleBackColor = False
        '
        'Button_Restaurant
        '
        Me.Button_Restaurant.BackColor = System.Drawing.Color.White
        Me.Button_Restaurant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Restaurant.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Button_Restaurant.Image = My.Resources.Resources.demodatenRestaurant
        Me.Button_Restaurant.Location = New System.Drawing.Point(388, 185)
        Me.Button_Restaurant.Name = "Button_Restaurant"
        Me.Button_Restaurant.Size = New System.Drawing.Size(364, 120)
        Me.Button_Restaurant.TabIndex = 97
        Me.Button_Restaurant.Text = "Tischbedienung"
        Me.Button_Restaurant.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Restaurant.UseVisualStyleBackColor = False
        '
        'Button_Handel
        '
        Me.Button_Handel.BackColor = System.Drawing.Color.White
        Me.Button_Handel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Handel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Button_Handel.Image = My.Resources.Resources.demodatenHandel
        Me.Button_Handel.Location = New System.Drawing.Point(17, 185)
        Me.Button_Handel.Name = "Button_Handel"
        Me.Button_Handel.Size = New System.Drawing.Size(365, 120)
        Me.Button_Handel.TabIndex = 94
        Me.Button_Handel.Text = "Handel, Kiosk, Dienstleistung"
        Me.Button_Handel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Handel.UseVisualStyleBackColor = False
        '
        'Button_LandDE
        '
        Me.Button_LandDE.BackColor = System.Drawing.Color.White
        Me.Button_LandDE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LandDE.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_LandDE.Image = My.Resources.Resources.flagge_de
        Me.Button_LandDE.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_LandDE.Location = New System.Drawing.Point(264, 61)
        Me.Button_LandDE.Name = "Button_LandDE"
        Me.Button_LandDE.Size = New System.Drawing.Size(241, 68)
        Me.Button_LandDE.TabIndex = 194
        Me.Button_LandDE.Text = " Deutschland" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 19% 7% 0% 0%"
        Me.Button_LandDE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_LandDE.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_LandDE.UseVisualStyleBackColor = False
        '
        'Button_LandCH
        '
        Me.Button_LandCH.BackColor = System.Drawing.Color.White
        Me.Button_LandCH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LandCH.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_LandCH.Image = My.Resources.Resources.flagge_ch
        Me.Button_LandCH.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_LandCH.Location = New System.Drawing.Point(511, 61)
        Me.Button_LandCH.Name = "Button_LandCH"
        Me.Button_LandCH.Size = New System.Drawing.Size(241, 68)
        Me.Button_LandCH.TabIndex = 195
        Me.Button_LandCH.Text = " Schweiz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 7,7% 2,5% 3,7%"
        Me.Button_LandCH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_LandCH.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_LandCH.UseVisualStyleBackColor = False
        '
        'frm_importexport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(771, 446)
        Me.Controls.Add(Me.Button_LandCH)
        Me.Controls.Add(Me.Button_LandDE)
        Me.Controls.Add(Me.Button_LandAT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button_Dienstleistung)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.Button_Restaurant)
        Me.Controls.Add(Me.Button_Handel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_importexport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Demodatensätze"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_schließen As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Button_Handel As Button
    Friend WithEvents Button_Restaurant As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Button_Dienstleistung As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button_LandAT As Button
    Friend WithEvents Button_LandDE As Button
    Friend WithEvents Button_LandCH As Button
End Class
