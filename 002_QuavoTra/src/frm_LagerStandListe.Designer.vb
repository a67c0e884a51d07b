<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_LagerStandListe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_LagerStandListe))
        Me.btn_anzeigen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Schlusstext = New System.Windows.Forms.TextBox()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.Panel_vorschau = New System.Windows.Forms.Panel()
        Me.btn_alleArtikel = New System.Windows.Forms.Button()
        Me.btn_ungleichNull = New System.Windows.Forms.Button()
        Me.ComboBox_drucker = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Bondrucker = New System.Windows.Forms.CheckBox()
        Me.btn_pdf = New System.Windows.Forms.Button()
        Me.btn_drucken = New System.Windows.Forms.Button()
        Me.Label_Artikelanzahl = New System.Windows.Forms.Label()
        Me.btn_Bestellvorschlag = New System.Windows.Forms.Button()
        Me.CheckBox_Lagerwerte = New System.Windows.Forms.CheckBox()
        Me.ComboBox_lieferant = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox_NurArtikelMitGebinde = New System.Windows.Forms.CheckBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_anzeigen
        '
        Me.btn_anzeigen.BackColor = System.Drawing.Color.White
        Me.btn_anzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_anzeigen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_anzeigen.Image = My.Resources.Resources.aktualisieren
        Me.btn_anzeigen.Location = New System.Drawing.Point(938, 630)
        Me.btn_anzeigen.Name = "btn_anzeigen"
        Me.btn_anzeigen.Size = New System.Drawing.Size(49, 24)
        Me.btn_anzeigen.TabIndex = 64
        Me.btn_anzeigen.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(282, 632)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 19)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Bestelltext:"
        '
        'TextBox_Schlusstext
        '
        Me.TextBox_Schlusstext.BackColor = System.Drawing.Color.GreenYellow
        Me.TextBox_Schlusstext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Schlusstext.Location = New System.Drawing.Point(363, 630)
        Me.TextBox_Schlusstext.Name = "TextBox_Schlusstext"
        Me.TextBox_Schlusstext.Size = New System.Drawing.Size(569, 24)
        Me.TextBox_Schlusstext.TabIndex = 13
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(837, 659)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(150, 35)
        Me.btn_schließen.TabIndex = 8
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'Panel_vorschau
        '
        Me.Panel_vorschau.BackColor = System.Drawing.Color.White
        Me.Panel_vorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_vorschau.Location = New System.Drawing.Point(16, 129)
        Me.Panel_vorschau.Name = "Panel_vorschau"
        Me.Panel_vorschau.Size = New System.Drawing.Size(971, 491)
        Me.Panel_vorschau.TabIndex = 35
        '
        'btn_alleArtikel
        '
        Me.btn_alleArtikel.BackColor = System.Drawing.Color.White
        Me.btn_alleArtikel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_alleArtikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_alleArtikel.Location = New System.Drawing.Point(16, 83)
        Me.btn_alleArtikel.Name = "btn_alleArtikel"
        Me.btn_alleArtikel.Size = New System.Drawing.Size(160, 35)
        Me.btn_alleArtikel.TabIndex = 36
        Me.btn_alleArtikel.Text = "alle Artikel anzeigen"
        Me.btn_alleArtikel.UseVisualStyleBackColor = False
        '
        'btn_ungleichNull
        '
        Me.btn_ungleichNull.BackColor = System.Drawing.Color.White
        Me.btn_ungleichNull.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ungleichNull.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ungleichNull.Location = New System.Drawing.Point(182, 83)
        Me.btn_ungleichNull.Name = "btn_ungleichNull"
        Me.btn_ungleichNull.Size = New System.Drawing.Size(171, 35)
        Me.btn_ungleichNull.TabIndex = 37
        Me.btn_ungleichNull.Text = "Lagerstand <> 0"
        Me.btn_ungleichNull.UseVisualStyleBackColor = False
        '
        'ComboBox_drucker
        '
        Me.ComboBox_drucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_drucker.FormattingEnabled = True
        Me.ComboBox_drucker.Location = New System.Drawing.Point(124, 659)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New System.Drawing.Size(353, 27)
        Me.ComboBox_drucker.TabIndex = 56
        '
        'CheckBox_Bondrucker
        '
        Me.CheckBox_Bondrucker.AutoSize = True
        Me.CheckBox_Bondrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Bondrucker.Location = New System.Drawing.Point(124, 692)
        Me.CheckBox_Bondrucker.Name = "CheckBox_Bondrucker"
        Me.CheckBox_Bondrucker.Size = New System.Drawing.Size(208, 23)
        Me.CheckBox_Bondrucker.TabIndex = 55
        Me.CheckBox_Bondrucker.Text = "Formatierung für Bondrucker"
        Me.CheckBox_Bondrucker.UseVisualStyleBackColor = True
        '
        'btn_pdf
        '
        Me.btn_pdf.BackColor = System.Drawing.Color.White
        Me.btn_pdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pdf.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_pdf.Image = My.Resources.Resources.pdficon16
        Me.btn_pdf.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_pdf.Location = New System.Drawing.Point(681, 659)
        Me.btn_pdf.Name = "btn_pdf"
        Me.btn_pdf.Size = New System.Drawing.Size(150, 35)
        Me.btn_pdf.TabIndex = 54
        Me.btn_pdf.Text = " PDF anzeigen"
        Me.btn_pdf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_pdf.UseVisualStyleBackColor = False
        '
        'btn_drucken
        '
        Me.btn_drucken.BackColor = System.Drawing.Color.White
        Me.btn_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_drucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_drucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_drucken.Location = New System.Drawing.Point(500, 659)
        Me.btn_drucken.Name = "btn_drucken"
        Me.btn_drucken.Size = New System.Drawing.Size(175, 35)
        Me.btn_drucken.TabIndex = 53
        Me.btn_drucken.Text = " Ansicht drucken"
        Me.btn_drucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_drucken.UseVisualStyleBackColor = False
        '
        'Label_Artikelanzahl
        '
        Me.Label_Artikelanzahl.AutoSize = True
        Me.Label_Artikelanzahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Artikelanzahl.Location = New System.Drawing.Point(16, 53)
        Me.Label_Artikelanzahl.Name = "Label_Artikelanzahl"
        Me.Label_Artikelanzahl.Size = New System.Drawing.Size(87, 19)
        Me.Label_Artikelanzahl.TabIndex = 57
        Me.Label_Artikelanzahl.Text = "Artikelanzahl"
        '
        'btn_Bestellvorschlag
        '
        Me.btn_Bestellvorschlag.BackColor = System.Drawing.Color.White
        Me.btn_Bestellvorschlag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bestellvorschlag.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Bestellvorschlag.Location = New System.Drawing.Point(358, 83)
        Me.btn_Bestellvorschlag.Name = "btn_Bestellvorschlag"
        Me.btn_Bestellvorschlag.Size = New System.Drawing.Size(250, 35)
        Me.btn_Bestellvorschlag.TabIndex = 59
        Me.btn_Bestellvorschlag.Text = "Bestellvorschlag Lieferant"
        Me.btn_Bestellvorschlag.UseVisualStyleBackColor = False
        '
        'CheckBox_Lagerwerte
        '
        Me.CheckBox_Lagerwerte.AutoSize = True
        Me.CheckBox_Lagerwerte.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Lagerwerte.Location = New System.Drawing.Point(692, 88)
        Me.CheckBox_Lagerwerte.Name = "CheckBox_Lagerwerte"
        Me.CheckBox_Lagerwerte.Size = New System.Drawing.Size(296, 23)
        Me.CheckBox_Lagerwerte.TabIndex = 60
        Me.CheckBox_Lagerwerte.Text = "Lagerwerte EK/VK am Berichtende anzeigen"
        Me.CheckBox_Lagerwerte.UseVisualStyleBackColor = True
        '
        'ComboBox_lieferant
        '
        Me.ComboBox_lieferant.BackColor = System.Drawing.Color.GreenYellow
        Me.ComboBox_lieferant.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_lieferant.FormattingEnabled = True
        Me.ComboBox_lieferant.Location = New System.Drawing.Point(124, 628)
        Me.ComboBox_lieferant.Name = "ComboBox_lieferant"
        Me.ComboBox_lieferant.Size = New System.Drawing.Size(141, 27)
        Me.ComboBox_lieferant.TabIndex = 61
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(14, 633)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 19)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Lieferant:"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(749, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 184
        Me.pic_bonitflexX.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(208, 28)
        Me.Label9.TabIndex = 191
        Me.Label9.Text = "Lagerbestandsliste"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(14, 662)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 19)
        Me.Label3.TabIndex = 209
        Me.Label3.Text = "Ausgabe auf:"
        '
        'CheckBox_NurArtikelMitGebinde
        '
        Me.CheckBox_NurArtikelMitGebinde.AutoSize = True
        Me.CheckBox_NurArtikelMitGebinde.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_NurArtikelMitGebinde.Location = New System.Drawing.Point(182, 58)
        Me.CheckBox_NurArtikelMitGebinde.Name = "CheckBox_NurArtikelMitGebinde"
        Me.CheckBox_NurArtikelMitGebinde.Size = New System.Drawing.Size(171, 23)
        Me.CheckBox_NurArtikelMitGebinde.TabIndex = 210
        Me.CheckBox_NurArtikelMitGebinde.Text = "nur Artikel mit Gebinde"
        Me.CheckBox_NurArtikelMitGebinde.UseVisualStyleBackColor = True
        '
        'frm_LagerStandListe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.CheckBox_NurArtikelMitGebinde)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_anzeigen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Schlusstext)
        Me.Controls.Add(Me.ComboBox_lieferant)
        Me.Controls.Add(Me.CheckBox_Lagerwerte)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.btn_Bestellvorschlag)
        Me.Controls.Add(Me.Label_Artikelanzahl)
        Me.Controls.Add(Me.ComboBox_drucker)
        Me.Controls.Add(Me.btn_ungleichNull)
        Me.Controls.Add(Me.CheckBox_Bondrucker)
        Me.Controls.Add(Me.btn_alleArtikel)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.btn_pdf)
        Me.Controls.Add(Me.Panel_vorschau)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_LagerStandListe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Lagerbestandsliste erstellen"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_schließen As System.Windows.Forms.Button
    Friend WithEvents Panel_vorschau As System.Windows.Forms.Panel
    Friend WithEvents btn_alleArtikel As System.Windows.Forms.Button
    Friend WithEvents btn_ungleichNull As System.Windows.Forms.Button
    Friend WithEvents ComboBox_drucker As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Bondrucker As System.Windows.Forms.CheckBox
    Friend WithEvents btn_pdf As System.Windows.Forms.Button
    Friend WithEvents btn_drucken As System.Windows.Forms.Button
    Friend WithEvents Label_Artikelanzahl As System.Windows.Forms.Label
    Friend WithEvents btn_Bestellvorschlag As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Lagerwerte As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_lieferant As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Schlusstext As System.Windows.Forms.TextBox
    Friend WithEvents btn_anzeigen As System.Windows.Forms.Button
    Friend WithEvents pic_bonitflexX As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_NurArtikelMitGebinde As System.Windows.Forms.CheckBox
End Class
