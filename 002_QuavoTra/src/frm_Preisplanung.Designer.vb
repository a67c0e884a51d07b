<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Preisplanung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Preisplanung))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_NormalpreisKopieren = New System.Windows.Forms.Button()
        Me.Button_AusserhausPreisKopieren = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_ZuletztPreisKopiert1 = New System.Windows.Forms.Label()
        Me.Label_ZuletztPreisKopiert6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_InternerHinweis = New System.Windows.Forms.TextBox()
        Me.Button_Preisnullen = New System.Windows.Forms.Button()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(287, 28)
        Me.Label8.TabIndex = 186
        Me.Label8.Text = "Geplante Preise aktivieren"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(409, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 185
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(406, 375)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(241, 35)
        Me.btn_schließen.TabIndex = 183
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(16, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(631, 52)
        Me.Label3.TabIndex = 184
        Me.Label3.Text = "Pflegen Sie zukünftige Preise in aller Ruhe in die Preisgruppen 4 und 5 ein. Am T" &
    "ag der Preisänderung können Sie die Preise mit einem Klick in den Standardpreis " &
    "übertragen."
        '
        'Button_NormalpreisKopieren
        '
        Me.Button_NormalpreisKopieren.BackColor = System.Drawing.Color.White
        Me.Button_NormalpreisKopieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_NormalpreisKopieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_NormalpreisKopieren.Image = My.Resources.Resources.aktualisieren
        Me.Button_NormalpreisKopieren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_NormalpreisKopieren.Location = New System.Drawing.Point(20, 149)
        Me.Button_NormalpreisKopieren.Name = "Button_NormalpreisKopieren"
        Me.Button_NormalpreisKopieren.Size = New System.Drawing.Size(355, 35)
        Me.Button_NormalpreisKopieren.TabIndex = 188
        Me.Button_NormalpreisKopieren.Text = " Preis 4 auf Normalverkaufspreis übertragen"
        Me.Button_NormalpreisKopieren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_NormalpreisKopieren.UseVisualStyleBackColor = False
        '
        'Button_AusserhausPreisKopieren
        '
        Me.Button_AusserhausPreisKopieren.BackColor = System.Drawing.Color.White
        Me.Button_AusserhausPreisKopieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AusserhausPreisKopieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_AusserhausPreisKopieren.Image = My.Resources.Resources.aktualisieren
        Me.Button_AusserhausPreisKopieren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_AusserhausPreisKopieren.Location = New System.Drawing.Point(20, 222)
        Me.Button_AusserhausPreisKopieren.Name = "Button_AusserhausPreisKopieren"
        Me.Button_AusserhausPreisKopieren.Size = New System.Drawing.Size(355, 35)
        Me.Button_AusserhausPreisKopieren.TabIndex = 189
        Me.Button_AusserhausPreisKopieren.Text = " Preis 5 auf Ausser Haus Preis übertragen"
        Me.Button_AusserhausPreisKopieren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_AusserhausPreisKopieren.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(16, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 19)
        Me.Label1.TabIndex = 190
        Me.Label1.Text = "Normalverkaufspreis:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(16, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 19)
        Me.Label2.TabIndex = 191
        Me.Label2.Text = "Ausser Haus Preis:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(16, 277)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(631, 70)
        Me.Label4.TabIndex = 192
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label_ZuletztPreisKopiert1
        '
        Me.Label_ZuletztPreisKopiert1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ZuletztPreisKopiert1.ForeColor = System.Drawing.Color.Silver
        Me.Label_ZuletztPreisKopiert1.Location = New System.Drawing.Point(172, 127)
        Me.Label_ZuletztPreisKopiert1.Name = "Label_ZuletztPreisKopiert1"
        Me.Label_ZuletztPreisKopiert1.Size = New System.Drawing.Size(203, 19)
        Me.Label_ZuletztPreisKopiert1.TabIndex = 193
        Me.Label_ZuletztPreisKopiert1.Text = "Letzter Kopiervorgang:"
        Me.Label_ZuletztPreisKopiert1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_ZuletztPreisKopiert6
        '
        Me.Label_ZuletztPreisKopiert6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ZuletztPreisKopiert6.ForeColor = System.Drawing.Color.Silver
        Me.Label_ZuletztPreisKopiert6.Location = New System.Drawing.Point(168, 200)
        Me.Label_ZuletztPreisKopiert6.Name = "Label_ZuletztPreisKopiert6"
        Me.Label_ZuletztPreisKopiert6.Size = New System.Drawing.Size(207, 19)
        Me.Label_ZuletztPreisKopiert6.TabIndex = 194
        Me.Label_ZuletztPreisKopiert6.Text = "Letzter Kopiervorgang:"
        Me.Label_ZuletztPreisKopiert6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(402, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 19)
        Me.Label5.TabIndex = 195
        Me.Label5.Text = "Interner Hinweis:"
        '
        'TextBox_InternerHinweis
        '
        Me.TextBox_InternerHinweis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_InternerHinweis.Location = New System.Drawing.Point(406, 156)
        Me.TextBox_InternerHinweis.MaxLength = 256
        Me.TextBox_InternerHinweis.Multiline = True
        Me.TextBox_InternerHinweis.Name = "TextBox_InternerHinweis"
        Me.TextBox_InternerHinweis.Size = New System.Drawing.Size(241, 101)
        Me.TextBox_InternerHinweis.TabIndex = 196
        '
        'Button_Preisnullen
        '
        Me.Button_Preisnullen.BackColor = System.Drawing.Color.OrangeRed
        Me.Button_Preisnullen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Preisnullen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Preisnullen.ForeColor = System.Drawing.Color.White
        Me.Button_Preisnullen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.Button_Preisnullen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Preisnullen.Location = New System.Drawing.Point(20, 375)
        Me.Button_Preisnullen.Name = "Button_Preisnullen"
        Me.Button_Preisnullen.Size = New System.Drawing.Size(241, 35)
        Me.Button_Preisnullen.TabIndex = 197
        Me.Button_Preisnullen.Text = " Preis 4 und 5 nullen"
        Me.Button_Preisnullen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Preisnullen.UseVisualStyleBackColor = False
        '
        'frm_Preisplanung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(666, 427)
        Me.Controls.Add(Me.Button_Preisnullen)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.TextBox_InternerHinweis)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label_ZuletztPreisKopiert6)
        Me.Controls.Add(Me.Label_ZuletztPreisKopiert1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_AusserhausPreisKopieren)
        Me.Controls.Add(Me.Button_NormalpreisKopieren)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Preisplanung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Preisplanung"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label8 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents btn_schließen As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Button_NormalpreisKopieren As Button
    Friend WithEvents Button_AusserhausPreisKopieren As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label_ZuletztPreisKopiert1 As Label
    Friend WithEvents Label_ZuletztPreisKopiert6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_InternerHinweis As TextBox
    Friend WithEvents Button_Preisnullen As Button
End Class
