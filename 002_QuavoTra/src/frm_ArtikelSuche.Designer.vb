<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ArtikelSuche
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ArtikelSuche))
        Me.ListView_ArtikelSuche = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textbox_suche = New System.Windows.Forms.TextBox()
        Me.btn_suchen = New System.Windows.Forms.Button()
        Me.btn_tastatur = New System.Windows.Forms.Button()
        Me.Label_ausgewaehlt = New System.Windows.Forms.Label()
        Me.CheckBox_Sortierung = New System.Windows.Forms.CheckBox()
        Me.btn_buchen = New System.Windows.Forms.Button()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView_ArtikelSuche
        '
        Me.ListView_ArtikelSuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_ArtikelSuche.FullRowSelect = True
        Me.ListView_ArtikelSuche.GridLines = True
        Me.ListView_ArtikelSuche.HideSelection = False
        Me.ListView_ArtikelSuche.Location = New System.Drawing.Point(16, 116)
        Me.ListView_ArtikelSuche.Name = "ListView_ArtikelSuche"
        Me.ListView_ArtikelSuche.Size = New System.Drawing.Size(708, 289)
        Me.ListView_ArtikelSuche.TabIndex = 3
        Me.ListView_ArtikelSuche.UseCompatibleStateImageBehavior = False
        Me.ListView_ArtikelSuche.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 19)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "Suchbegriff - mind. 3 Zeichen:"
        '
        'textbox_suche
        '
        Me.textbox_suche.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox_suche.Location = New System.Drawing.Point(16, 71)
        Me.textbox_suche.Name = "textbox_suche"
        Me.textbox_suche.Size = New System.Drawing.Size(413, 32)
        Me.textbox_suche.TabIndex = 1
        '
        'btn_suchen
        '
        Me.btn_suchen.BackColor = System.Drawing.Color.White
        Me.btn_suchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_suchen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_suchen.Location = New System.Drawing.Point(597, 65)
        Me.btn_suchen.Name = "btn_suchen"
        Me.btn_suchen.Size = New System.Drawing.Size(127, 38)
        Me.btn_suchen.TabIndex = 2
        Me.btn_suchen.Text = "suchen"
        Me.btn_suchen.UseVisualStyleBackColor = False
        '
        'btn_tastatur
        '
        Me.btn_tastatur.BackColor = System.Drawing.Color.White
        Me.btn_tastatur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tastatur.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_tastatur.Location = New System.Drawing.Point(436, 65)
        Me.btn_tastatur.Name = "btn_tastatur"
        Me.btn_tastatur.Size = New System.Drawing.Size(155, 38)
        Me.btn_tastatur.TabIndex = 101
        Me.btn_tastatur.Text = "On Screen Tastatur"
        Me.btn_tastatur.UseVisualStyleBackColor = False
        '
        'Label_ausgewaehlt
        '
        Me.Label_ausgewaehlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ausgewaehlt.ForeColor = System.Drawing.Color.Red
        Me.Label_ausgewaehlt.Location = New System.Drawing.Point(12, 341)
        Me.Label_ausgewaehlt.Name = "Label_ausgewaehlt"
        Me.Label_ausgewaehlt.Size = New System.Drawing.Size(712, 24)
        Me.Label_ausgewaehlt.TabIndex = 100
        '
        'CheckBox_Sortierung
        '
        Me.CheckBox_Sortierung.AutoSize = True
        Me.CheckBox_Sortierung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Sortierung.Location = New System.Drawing.Point(16, 424)
        Me.CheckBox_Sortierung.Name = "CheckBox_Sortierung"
        Me.CheckBox_Sortierung.Size = New System.Drawing.Size(198, 23)
        Me.CheckBox_Sortierung.TabIndex = 119
        Me.CheckBox_Sortierung.Text = "nach Bezeichnung sortieren"
        Me.CheckBox_Sortierung.UseVisualStyleBackColor = True
        '
        'btn_buchen
        '
        Me.btn_buchen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_buchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_buchen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_buchen.ForeColor = System.Drawing.Color.White
        Me.btn_buchen.Location = New System.Drawing.Point(521, 411)
        Me.btn_buchen.Name = "btn_buchen"
        Me.btn_buchen.Size = New System.Drawing.Size(203, 38)
        Me.btn_buchen.TabIndex = 5
        Me.btn_buchen.Text = "übernehmen"
        Me.btn_buchen.UseVisualStyleBackColor = False
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.White
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abbrechen.Location = New System.Drawing.Point(312, 411)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(203, 38)
        Me.btn_abbrechen.TabIndex = 4
        Me.btn_abbrechen.Text = "abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(486, 8)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 181
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_ArtikelSuche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(736, 465)
        Me.ControlBox = False
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.ListView_ArtikelSuche)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_buchen)
        Me.Controls.Add(Me.CheckBox_Sortierung)
        Me.Controls.Add(Me.btn_tastatur)
        Me.Controls.Add(Me.Label_ausgewaehlt)
        Me.Controls.Add(Me.btn_suchen)
        Me.Controls.Add(Me.textbox_suche)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ArtikelSuche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX Pro - Artikelsuche"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListView_ArtikelSuche As ListView
    Friend WithEvents Label1 As Label
    Friend WithEvents textbox_suche As TextBox
    Friend WithEvents btn_suchen As Button
    Friend WithEvents btn_tastatur As Button
    Friend WithEvents Label_ausgewaehlt As Label
    Friend WithEvents CheckBox_Sortierung As CheckBox
    Friend WithEvents btn_buchen As Button
    Friend WithEvents btn_abbrechen As Button
    Friend WithEvents pic_bonitflexX As PictureBox
End Class
