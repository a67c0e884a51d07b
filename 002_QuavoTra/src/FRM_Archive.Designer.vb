<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Archive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Archive))
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button_verlassen = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.ListView_Archive = New System.Windows.Forms.ListView()
        Me.Button_ArchivErstellen = New System.Windows.Forms.Button()
        Me.PictureBox_Aktualisieren = New System.Windows.Forms.PictureBox()
        Me.Label_ArchivAnzahl = New System.Windows.Forms.Label()
        Me.Button_ArchivLoeschen = New System.Windows.Forms.Button()
        Me.Label_Datensaetze = New System.Windows.Forms.Label()
        Me.Panel_Progressbar = New System.Windows.Forms.Panel()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Aktualisieren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.foldericon
        Me.PictureBox5.Location = New System.Drawing.Point(14, 23)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 200
        Me.PictureBox5.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(40, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(202, 28)
        Me.Label9.TabIndex = 199
        Me.Label9.Text = "Archive verwalten"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(16, 292)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 198
        Me.pic_bonitflexX.TabStop = False
        '
        'Button_verlassen
        '
        Me.Button_verlassen.BackColor = System.Drawing.Color.White
        Me.Button_verlassen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_verlassen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_verlassen.ForeColor = System.Drawing.Color.Black
        Me.Button_verlassen.Location = New System.Drawing.Point(531, 292)
        Me.Button_verlassen.Name = "Button_verlassen"
        Me.Button_verlassen.Size = New System.Drawing.Size(233, 35)
        Me.Button_verlassen.TabIndex = 197
        Me.Button_verlassen.Text = " verlassen"
        Me.Button_verlassen.UseVisualStyleBackColor = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label45.Location = New System.Drawing.Point(12, 66)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(343, 19)
        Me.Label45.TabIndex = 202
        Me.Label45.Text = "Verfügbare aktive Datenbank und Archivdatenbanken:"
        '
        'ListView_Archive
        '
        Me.ListView_Archive.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Archive.FullRowSelect = True
        Me.ListView_Archive.GridLines = True
        Me.ListView_Archive.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView_Archive.HideSelection = False
        Me.ListView_Archive.Location = New System.Drawing.Point(16, 88)
        Me.ListView_Archive.Name = "ListView_Archive"
        Me.ListView_Archive.ShowItemToolTips = True
        Me.ListView_Archive.Size = New System.Drawing.Size(496, 181)
        Me.ListView_Archive.TabIndex = 201
        Me.ListView_Archive.TabStop = False
        Me.ListView_Archive.UseCompatibleStateImageBehavior = False
        Me.ListView_Archive.View = System.Windows.Forms.View.Details
        '
        'Button_ArchivErstellen
        '
        Me.Button_ArchivErstellen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_ArchivErstellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ArchivErstellen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_ArchivErstellen.ForeColor = System.Drawing.Color.White
        Me.Button_ArchivErstellen.Image = My.Resources.Resources.sendenempfangen
        Me.Button_ArchivErstellen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_ArchivErstellen.Location = New System.Drawing.Point(531, 88)
        Me.Button_ArchivErstellen.Name = "Button_ArchivErstellen"
        Me.Button_ArchivErstellen.Size = New System.Drawing.Size(233, 34)
        Me.Button_ArchivErstellen.TabIndex = 203
        Me.Button_ArchivErstellen.TabStop = False
        Me.Button_ArchivErstellen.Text = " Gesamtarchiv erstellen"
        Me.Button_ArchivErstellen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_ArchivErstellen.UseVisualStyleBackColor = False
        '
        'PictureBox_Aktualisieren
        '
        Me.PictureBox_Aktualisieren.Image = My.Resources.Resources.aktualisieren
        Me.PictureBox_Aktualisieren.Location = New System.Drawing.Point(492, 66)
        Me.PictureBox_Aktualisieren.Name = "PictureBox_Aktualisieren"
        Me.PictureBox_Aktualisieren.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Aktualisieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Aktualisieren.TabIndex = 205
        Me.PictureBox_Aktualisieren.TabStop = False
        '
        'Label_ArchivAnzahl
        '
        Me.Label_ArchivAnzahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_ArchivAnzahl.Location = New System.Drawing.Point(335, 272)
        Me.Label_ArchivAnzahl.Name = "Label_ArchivAnzahl"
        Me.Label_ArchivAnzahl.Size = New System.Drawing.Size(177, 31)
        Me.Label_ArchivAnzahl.TabIndex = 206
        Me.Label_ArchivAnzahl.Text = "Gewählte Archive: 0"
        Me.Label_ArchivAnzahl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button_ArchivLoeschen
        '
        Me.Button_ArchivLoeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.Button_ArchivLoeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ArchivLoeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_ArchivLoeschen.ForeColor = System.Drawing.Color.White
        Me.Button_ArchivLoeschen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.Button_ArchivLoeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_ArchivLoeschen.Location = New System.Drawing.Point(531, 235)
        Me.Button_ArchivLoeschen.Name = "Button_ArchivLoeschen"
        Me.Button_ArchivLoeschen.Size = New System.Drawing.Size(233, 34)
        Me.Button_ArchivLoeschen.TabIndex = 207
        Me.Button_ArchivLoeschen.TabStop = False
        Me.Button_ArchivLoeschen.Text = " Gesamtarchiv löschen"
        Me.Button_ArchivLoeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_ArchivLoeschen.UseVisualStyleBackColor = False
        '
        'Label_Datensaetze
        '
        Me.Label_Datensaetze.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Datensaetze.Location = New System.Drawing.Point(531, 125)
        Me.Label_Datensaetze.Name = "Label_Datensaetze"
        Me.Label_Datensaetze.Size = New System.Drawing.Size(233, 49)
        Me.Label_Datensaetze.TabIndex = 308
        Me.Label_Datensaetze.Text = "-"
        Me.Label_Datensaetze.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_Progressbar
        '
        Me.Panel_Progressbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Progressbar.Location = New System.Drawing.Point(697, 167)
        Me.Panel_Progressbar.Name = "Panel_Progressbar"
        Me.Panel_Progressbar.Size = New System.Drawing.Size(60, 60)
        Me.Panel_Progressbar.TabIndex = 309
        '
        'FRM_Archive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(780, 344)
        Me.Controls.Add(Me.Panel_Progressbar)
        Me.Controls.Add(Me.Label_Datensaetze)
        Me.Controls.Add(Me.Button_ArchivLoeschen)
        Me.Controls.Add(Me.Label_ArchivAnzahl)
        Me.Controls.Add(Me.PictureBox_Aktualisieren)
        Me.Controls.Add(Me.Button_ArchivErstellen)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.ListView_Archive)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Button_verlassen)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_Archive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Archive verwalten"
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Aktualisieren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents Label9 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Button_verlassen As Button
    Friend WithEvents Label45 As Label
    Friend WithEvents ListView_Archive As ListView
    Friend WithEvents Button_ArchivErstellen As Button
    Friend WithEvents PictureBox_Aktualisieren As PictureBox
    Friend WithEvents Label_ArchivAnzahl As Label
    Friend WithEvents Button_ArchivLoeschen As Button
    Friend WithEvents Label_Datensaetze As Label
    Friend WithEvents Panel_Progressbar As Panel
End Class
