<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Gutscheinauswertung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Gutscheinauswertung))
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.ComboBox_drucker = New System.Windows.Forms.ComboBox()
        Me.btn_drucken = New System.Windows.Forms.Button()
        Me.btn_pdf = New System.Windows.Forms.Button()
        Me.CheckBox_Bondrucker = New System.Windows.Forms.CheckBox()
        Me.Panel_vorschau = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_schließen = New System.Windows.Forms.Button()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 474)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 197
        Me.pic_bonitflexX.TabStop = False
        '
        'ComboBox_drucker
        '
        Me.ComboBox_drucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_drucker.FormattingEnabled = True
        Me.ComboBox_drucker.Location = New System.Drawing.Point(133, 419)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New System.Drawing.Size(328, 27)
        Me.ComboBox_drucker.TabIndex = 200
        '
        'btn_drucken
        '
        Me.btn_drucken.BackColor = System.Drawing.Color.White
        Me.btn_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_drucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_drucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_drucken.Location = New System.Drawing.Point(476, 414)
        Me.btn_drucken.Name = "btn_drucken"
        Me.btn_drucken.Size = New System.Drawing.Size(181, 35)
        Me.btn_drucken.TabIndex = 198
        Me.btn_drucken.Text = " Ansicht drucken"
        Me.btn_drucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_drucken.UseVisualStyleBackColor = False
        '
        'btn_pdf
        '
        Me.btn_pdf.BackColor = System.Drawing.Color.White
        Me.btn_pdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pdf.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_pdf.Image = My.Resources.Resources.pdficon16
        Me.btn_pdf.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_pdf.Location = New System.Drawing.Point(663, 414)
        Me.btn_pdf.Name = "btn_pdf"
        Me.btn_pdf.Size = New System.Drawing.Size(182, 35)
        Me.btn_pdf.TabIndex = 199
        Me.btn_pdf.Text = " als PDF anzeigen"
        Me.btn_pdf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_pdf.UseVisualStyleBackColor = False
        '
        'CheckBox_Bondrucker
        '
        Me.CheckBox_Bondrucker.AutoSize = True
        Me.CheckBox_Bondrucker.Checked = True
        Me.CheckBox_Bondrucker.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Bondrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Bondrucker.Location = New System.Drawing.Point(12, 421)
        Me.CheckBox_Bondrucker.Name = "CheckBox_Bondrucker"
        Me.CheckBox_Bondrucker.Size = New System.Drawing.Size(99, 23)
        Me.CheckBox_Bondrucker.TabIndex = 201
        Me.CheckBox_Bondrucker.Text = "Bondrucker"
        Me.CheckBox_Bondrucker.UseVisualStyleBackColor = True
        '
        'Panel_vorschau
        '
        Me.Panel_vorschau.BackColor = System.Drawing.Color.White
        Me.Panel_vorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_vorschau.Location = New System.Drawing.Point(12, 42)
        Me.Panel_vorschau.Name = "Panel_vorschau"
        Me.Panel_vorschau.Size = New System.Drawing.Size(833, 366)
        Me.Panel_vorschau.TabIndex = 202
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(595, 28)
        Me.Label9.TabIndex = 203
        Me.Label9.Text = "Gegenüberstellung verkaufter / eingelöster Gutscheine"
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(701, 474)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(144, 35)
        Me.btn_schließen.TabIndex = 204
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'FRM_Gutscheinauswertung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(857, 527)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel_vorschau)
        Me.Controls.Add(Me.CheckBox_Bondrucker)
        Me.Controls.Add(Me.ComboBox_drucker)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.btn_pdf)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Gutscheinauswertung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO Gutscheinauswertung"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents ComboBox_drucker As ComboBox
    Friend WithEvents btn_drucken As Button
    Friend WithEvents btn_pdf As Button
    Friend WithEvents CheckBox_Bondrucker As CheckBox
    Friend WithEvents Panel_vorschau As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents btn_schließen As Button
End Class
