<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Hotelsoftwareanbindung
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Hotelsoftwareanbindung))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox_aktivieren = New System.Windows.Forms.CheckBox()
        Me.TextBox_Datenordner = New System.Windows.Forms.TextBox()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.btn_Pfadaendern = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Hotelsoftware = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_VerbindungTesten = New System.Windows.Forms.Button()
        Me.listview_Zimmer = New System.Windows.Forms.ListView()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(19, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(678, 74)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'CheckBox_aktivieren
        '
        Me.CheckBox_aktivieren.AutoSize = True
        Me.CheckBox_aktivieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_aktivieren.Location = New System.Drawing.Point(22, 131)
        Me.CheckBox_aktivieren.Name = "CheckBox_aktivieren"
        Me.CheckBox_aktivieren.Size = New System.Drawing.Size(270, 23)
        Me.CheckBox_aktivieren.TabIndex = 36
        Me.CheckBox_aktivieren.Text = "Hotelsoftware Unterstützung aktivieren"
        Me.CheckBox_aktivieren.UseVisualStyleBackColor = True
        '
        'TextBox_Datenordner
        '
        Me.TextBox_Datenordner.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Datenordner.Location = New System.Drawing.Point(188, 195)
        Me.TextBox_Datenordner.MaxLength = 32000
        Me.TextBox_Datenordner.Name = "TextBox_Datenordner"
        Me.TextBox_Datenordner.Size = New System.Drawing.Size(509, 24)
        Me.TextBox_Datenordner.TabIndex = 35
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Image = Global.QuavoTra.My.Resources.Resources.floppyicon16
        Me.btn_schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_schließen.Location = New System.Drawing.Point(756, 561)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(147, 34)
        Me.btn_schließen.TabIndex = 28
        Me.btn_schließen.Text = " Speichern"
        Me.btn_schließen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'btn_Pfadaendern
        '
        Me.btn_Pfadaendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Pfadaendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Pfadaendern.Location = New System.Drawing.Point(703, 195)
        Me.btn_Pfadaendern.Name = "btn_Pfadaendern"
        Me.btn_Pfadaendern.Size = New System.Drawing.Size(200, 25)
        Me.btn_Pfadaendern.TabIndex = 34
        Me.btn_Pfadaendern.Text = "Pfad ändern"
        Me.btn_Pfadaendern.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(19, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(158, 19)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Synchronisationsordner:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(19, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 19)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Hotelsoftware:"
        '
        'ComboBox_Hotelsoftware
        '
        Me.ComboBox_Hotelsoftware.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Hotelsoftware.FormattingEnabled = True
        Me.ComboBox_Hotelsoftware.Items.AddRange(New Object() {"Simply Hotel 2", "Hotel Easy", "TorleVia Hotel Professionel & Web", "HS/3", "HotMax", "AIDA.x", "hotline", "FrontManager", "HSTeam Hotel", "Gastrodat"})
        Me.ComboBox_Hotelsoftware.Location = New System.Drawing.Point(188, 162)
        Me.ComboBox_Hotelsoftware.Name = "ComboBox_Hotelsoftware"
        Me.ComboBox_Hotelsoftware.Size = New System.Drawing.Size(509, 27)
        Me.ComboBox_Hotelsoftware.TabIndex = 40
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.QuavoTra.My.Resources.Resources.sh2Screenshot
        Me.PictureBox1.Location = New System.Drawing.Point(703, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 105)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'btn_VerbindungTesten
        '
        Me.btn_VerbindungTesten.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_VerbindungTesten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_VerbindungTesten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_VerbindungTesten.ForeColor = System.Drawing.Color.White
        Me.btn_VerbindungTesten.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.btn_VerbindungTesten.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_VerbindungTesten.Location = New System.Drawing.Point(188, 225)
        Me.btn_VerbindungTesten.Name = "btn_VerbindungTesten"
        Me.btn_VerbindungTesten.Size = New System.Drawing.Size(509, 52)
        Me.btn_VerbindungTesten.TabIndex = 42
        Me.btn_VerbindungTesten.Text = " Verbindung testen und eingecheckte Zimmer anzeigen"
        Me.btn_VerbindungTesten.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_VerbindungTesten.UseVisualStyleBackColor = False
        '
        'listview_Zimmer
        '
        Me.listview_Zimmer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listview_Zimmer.FullRowSelect = True
        Me.listview_Zimmer.GridLines = True
        Me.listview_Zimmer.HideSelection = False
        Me.listview_Zimmer.Location = New System.Drawing.Point(20, 324)
        Me.listview_Zimmer.Name = "listview_Zimmer"
        Me.listview_Zimmer.Size = New System.Drawing.Size(883, 227)
        Me.listview_Zimmer.TabIndex = 17
        Me.listview_Zimmer.UseCompatibleStateImageBehavior = False
        Me.listview_Zimmer.View = System.Windows.Forms.View.Details
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(20, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(18, 302)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(229, 19)
        Me.Label5.TabIndex = 181
        Me.Label5.Text = "Zimmerinfo - eingecheckte Zimmer:"
        '
        'frm_Hotelsoftwareanbindung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(921, 613)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.listview_Zimmer)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_VerbindungTesten)
        Me.Controls.Add(Me.ComboBox_Hotelsoftware)
        Me.Controls.Add(Me.CheckBox_aktivieren)
        Me.Controls.Add(Me.TextBox_Datenordner)
        Me.Controls.Add(Me.btn_Pfadaendern)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Hotelsoftwareanbindung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Hotelsoftware Anbindung"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox_aktivieren As CheckBox
    Friend WithEvents TextBox_Datenordner As TextBox
    Friend WithEvents btn_schließen As Button
    Friend WithEvents btn_Pfadaendern As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox_Hotelsoftware As ComboBox
    Friend WithEvents btn_VerbindungTesten As Button
    Friend WithEvents listview_Zimmer As ListView
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label5 As Label
End Class
