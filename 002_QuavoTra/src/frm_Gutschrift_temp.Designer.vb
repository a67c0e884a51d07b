<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Gutschrift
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Gutschrift))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.btn_belegsuche = New System.Windows.Forms.Button()
        Me.TextBox_Rechnungsnummer = New System.Windows.Forms.TextBox()
        Me.btn_RechnungDrucken = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Tischnummer = New System.Windows.Forms.ComboBox()
        Me.Label_TischOderKunde = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_lastrecnumber = New System.Windows.Forms.Label()
        Me.Button_Wiedervorlage = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_Tastatur = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OnScreenTastaturStartenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_Tastatur.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(599, 385)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(148, 35)
        Me.btn_schließen.TabIndex = 8
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'btn_belegsuche
        '
        Me.btn_belegsuche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_belegsuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_belegsuche.Location = New System.Drawing.Point(21, 373)
        Me.btn_belegsuche.Name = "btn_belegsuche"
        Me.btn_belegsuche.Size = New System.Drawing.Size(390, 35)
        Me.btn_belegsuche.TabIndex = 88
        Me.btn_belegsuche.Text = "Rechnungsnummer in erweiterter Belegsuche finden"
        Me.btn_belegsuche.UseVisualStyleBackColor = True
        '
        'TextBox_Rechnungsnummer
        '
        Me.TextBox_Rechnungsnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Rechnungsnummer.Location = New System.Drawing.Point(267, 247)
        Me.TextBox_Rechnungsnummer.Name = "TextBox_Rechnungsnummer"
        Me.TextBox_Rechnungsnummer.Size = New System.Drawing.Size(144, 24)
        Me.TextBox_Rechnungsnummer.TabIndex = 86
        Me.TextBox_Rechnungsnummer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_RechnungDrucken
        '
        Me.btn_RechnungDrucken.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_RechnungDrucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RechnungDrucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_RechnungDrucken.Location = New System.Drawing.Point(444, 247)
        Me.btn_RechnungDrucken.Name = "btn_RechnungDrucken"
        Me.btn_RechnungDrucken.Size = New System.Drawing.Size(303, 50)
        Me.btn_RechnungDrucken.TabIndex = 85
        Me.btn_RechnungDrucken.Text = "Gutschrift erstellen"
        Me.btn_RechnungDrucken.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(17, 250)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 19)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "Rechnungs- oder Buchungsnummer:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(17, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(730, 150)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'ComboBox_Tischnummer
        '
        Me.ComboBox_Tischnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Tischnummer.FormattingEnabled = True
        Me.ComboBox_Tischnummer.Location = New System.Drawing.Point(267, 275)
        Me.ComboBox_Tischnummer.Name = "ComboBox_Tischnummer"
        Me.ComboBox_Tischnummer.Size = New System.Drawing.Size(69, 27)
        Me.ComboBox_Tischnummer.TabIndex = 90
        '
        'Label_TischOderKunde
        '
        Me.Label_TischOderKunde.AutoSize = True
        Me.Label_TischOderKunde.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_TischOderKunde.Location = New System.Drawing.Point(17, 278)
        Me.Label_TischOderKunde.Name = "Label_TischOderKunde"
        Me.Label_TischOderKunde.Size = New System.Drawing.Size(95, 19)
        Me.Label_TischOderKunde.TabIndex = 91
        Me.Label_TischOderKunde.Text = "Tischnummer:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(17, 311)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(177, 19)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "Letzte Rechnungsnummer: "
        '
        'lbl_lastrecnumber
        '
        Me.lbl_lastrecnumber.AutoSize = True
        Me.lbl_lastrecnumber.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_lastrecnumber.ForeColor = System.Drawing.Color.Silver
        Me.lbl_lastrecnumber.Location = New System.Drawing.Point(17, 337)
        Me.lbl_lastrecnumber.Name = "lbl_lastrecnumber"
        Me.lbl_lastrecnumber.Size = New System.Drawing.Size(177, 19)
        Me.lbl_lastrecnumber.TabIndex = 93
        Me.lbl_lastrecnumber.Text = "Letzte Rechnungsnummer: "
        '
        'Button_Wiedervorlage
        '
        Me.Button_Wiedervorlage.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_Wiedervorlage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Wiedervorlage.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Wiedervorlage.ForeColor = System.Drawing.Color.White
        Me.Button_Wiedervorlage.Image = My.Resources.Resources.aktualisieren
        Me.Button_Wiedervorlage.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Wiedervorlage.Location = New System.Drawing.Point(444, 303)
        Me.Button_Wiedervorlage.Name = "Button_Wiedervorlage"
        Me.Button_Wiedervorlage.Size = New System.Drawing.Size(303, 50)
        Me.Button_Wiedervorlage.TabIndex = 94
        Me.Button_Wiedervorlage.Text = " Wiedervorlage erstellen"
        Me.Button_Wiedervorlage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Wiedervorlage.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip_Tastatur
        '
        Me.ContextMenuStrip_Tastatur.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnScreenTastaturStartenToolStripMenuItem})
        Me.ContextMenuStrip_Tastatur.Name = "ContextMenuStrip_Tastatur"
        Me.ContextMenuStrip_Tastatur.Size = New System.Drawing.Size(243, 28)
        '
        'OnScreenTastaturStartenToolStripMenuItem
        '
        Me.OnScreenTastaturStartenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.OnScreenTastaturStartenToolStripMenuItem.Name = "OnScreenTastaturStartenToolStripMenuItem"
        Me.OnScreenTastaturStartenToolStripMenuItem.Size = New System.Drawing.Size(242, 24)
        Me.OnScreenTastaturStartenToolStripMenuItem.Text = "On Screen Tastatur starten"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(296, 28)
        Me.Label4.TabIndex = 186
        Me.Label4.Text = "Gutschrift / Wiedervorlage"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(509, 16)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 185
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_Gutschrift
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(767, 441)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Tastatur
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Button_Wiedervorlage)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.lbl_lastrecnumber)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label_TischOderKunde)
        Me.Controls.Add(Me.ComboBox_Tischnummer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_belegsuche)
        Me.Controls.Add(Me.TextBox_Rechnungsnummer)
        Me.Controls.Add(Me.btn_RechnungDrucken)
        Me.Controls.Add(Me.Label1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Gutschrift"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Rechnungsgutschrift  / Wiedervorlage"
        Me.ContextMenuStrip_Tastatur.ResumeLayout(False)
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_schließen As Button
    Friend WithEvents btn_belegsuche As Button
    Friend WithEvents TextBox_Rechnungsnummer As TextBox
    Friend WithEvents btn_RechnungDrucken As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox_Tischnummer As ComboBox
    Friend WithEvents Label_TischOderKunde As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lbl_lastrecnumber As Label
    Friend WithEvents Button_Wiedervorlage As Button
    Friend WithEvents ContextMenuStrip_Tastatur As ContextMenuStrip
    Friend WithEvents OnScreenTastaturStartenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label4 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
End Class
