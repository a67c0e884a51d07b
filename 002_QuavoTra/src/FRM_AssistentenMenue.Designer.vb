<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_AssistentenMenue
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_AssistentenMenue))
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Button_Tischentsperren = New System.Windows.Forms.Button()
        Me.Button_Artikelstamm = New System.Windows.Forms.Button()
        Me.Button_Lagerzugang = New System.Windows.Forms.Button()
        Me.Button_Lagerliste = New System.Windows.Forms.Button()
        Me.Button_Touchtasten = New System.Windows.Forms.Button()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(17, 383)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 49
        Me.pic_bonitflexX.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(12, 23)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(253, 28)
        Me.Label39.TabIndex = 97
        Me.Label39.Text = "Assistentenfunktionen"
        '
        'Button_Tischentsperren
        '
        Me.Button_Tischentsperren.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Tischentsperren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Tischentsperren.Image = My.Resources.Resources.schloss16hoch
        Me.Button_Tischentsperren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Tischentsperren.Location = New System.Drawing.Point(17, 302)
        Me.Button_Tischentsperren.Name = "Button_Tischentsperren"
        Me.Button_Tischentsperren.Size = New System.Drawing.Size(241, 50)
        Me.Button_Tischentsperren.TabIndex = 98
        Me.Button_Tischentsperren.Text = " Tische entsperren"
        Me.Button_Tischentsperren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Tischentsperren.UseVisualStyleBackColor = True
        '
        'Button_Artikelstamm
        '
        Me.Button_Artikelstamm.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Artikelstamm.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Artikelstamm.Image = My.Resources.Resources.Button_neuefunktionen
        Me.Button_Artikelstamm.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Artikelstamm.Location = New System.Drawing.Point(17, 78)
        Me.Button_Artikelstamm.Name = "Button_Artikelstamm"
        Me.Button_Artikelstamm.Size = New System.Drawing.Size(241, 50)
        Me.Button_Artikelstamm.TabIndex = 99
        Me.Button_Artikelstamm.Text = " Artikelstamm bearbeiten"
        Me.Button_Artikelstamm.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Artikelstamm.UseVisualStyleBackColor = True
        '
        'Button_Lagerzugang
        '
        Me.Button_Lagerzugang.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Lagerzugang.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Lagerzugang.Image = My.Resources.Resources.aktualisieren
        Me.Button_Lagerzugang.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Lagerzugang.Location = New System.Drawing.Point(17, 190)
        Me.Button_Lagerzugang.Name = "Button_Lagerzugang"
        Me.Button_Lagerzugang.Size = New System.Drawing.Size(241, 50)
        Me.Button_Lagerzugang.TabIndex = 100
        Me.Button_Lagerzugang.Text = " Lagerzugang"
        Me.Button_Lagerzugang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Lagerzugang.UseVisualStyleBackColor = True
        '
        'Button_Lagerliste
        '
        Me.Button_Lagerliste.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Lagerliste.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Lagerliste.Image = My.Resources.Resources.aufzaehlungszeichen
        Me.Button_Lagerliste.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Lagerliste.Location = New System.Drawing.Point(17, 246)
        Me.Button_Lagerliste.Name = "Button_Lagerliste"
        Me.Button_Lagerliste.Size = New System.Drawing.Size(241, 50)
        Me.Button_Lagerliste.TabIndex = 101
        Me.Button_Lagerliste.Text = " Lager- Artikelliste"
        Me.Button_Lagerliste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Lagerliste.UseVisualStyleBackColor = True
        '
        'Button_Touchtasten
        '
        Me.Button_Touchtasten.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Touchtasten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Touchtasten.Image = My.Resources.Resources.pencil
        Me.Button_Touchtasten.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Touchtasten.Location = New System.Drawing.Point(17, 134)
        Me.Button_Touchtasten.Name = "Button_Touchtasten"
        Me.Button_Touchtasten.Size = New System.Drawing.Size(241, 50)
        Me.Button_Touchtasten.TabIndex = 102
        Me.Button_Touchtasten.Text = " Touchtasten bearbeiten"
        Me.Button_Touchtasten.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Touchtasten.UseVisualStyleBackColor = True
        '
        'FRM_AssistentenMenue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(278, 440)
        Me.Controls.Add(Me.Button_Touchtasten)
        Me.Controls.Add(Me.Button_Lagerliste)
        Me.Controls.Add(Me.Button_Lagerzugang)
        Me.Controls.Add(Me.Button_Artikelstamm)
        Me.Controls.Add(Me.Button_Tischentsperren)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_AssistentenMenue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Assistentenfunktionen"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label39 As Label
    Friend WithEvents Button_Tischentsperren As Button
    Friend WithEvents Button_Artikelstamm As Button
    Friend WithEvents Button_Lagerzugang As Button
    Friend WithEvents Button_Lagerliste As Button
    Friend WithEvents Button_Touchtasten As Button
End Class
