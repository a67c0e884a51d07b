<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_AufZimmer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_AufZimmer))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_buchen = New System.Windows.Forms.Button()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.listview_Zimmer = New System.Windows.Forms.ListView()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Aktualisieren = New System.Windows.Forms.Button()
        Me.btn_sucheloeschen = New System.Windows.Forms.Button()
        Me.TextBox_suche = New System.Windows.Forms.TextBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label8.Location = New System.Drawing.Point(14, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(367, 19)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Wählen Sie das Zimmer für die Verrechnung der Buchung:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(267, 28)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Auf Zimmer transferieren"
        '
        'btn_buchen
        '
        Me.btn_buchen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_buchen.Enabled = False
        Me.btn_buchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_buchen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_buchen.ForeColor = System.Drawing.Color.White
        Me.btn_buchen.Location = New System.Drawing.Point(15, 381)
        Me.btn_buchen.Name = "btn_buchen"
        Me.btn_buchen.Size = New System.Drawing.Size(413, 66)
        Me.btn_buchen.TabIndex = 100
        Me.btn_buchen.Text = "auf Zimmer buchen"
        Me.btn_buchen.UseVisualStyleBackColor = False
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.White
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abbrechen.Location = New System.Drawing.Point(434, 381)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(357, 66)
        Me.btn_abbrechen.TabIndex = 101
        Me.btn_abbrechen.Text = "abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'listview_Zimmer
        '
        Me.listview_Zimmer.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listview_Zimmer.FullRowSelect = True
        Me.listview_Zimmer.GridLines = True
        Me.listview_Zimmer.HideSelection = False
        Me.listview_Zimmer.Location = New System.Drawing.Point(18, 84)
        Me.listview_Zimmer.Name = "listview_Zimmer"
        Me.listview_Zimmer.Size = New System.Drawing.Size(773, 291)
        Me.listview_Zimmer.TabIndex = 102
        Me.listview_Zimmer.UseCompatibleStateImageBehavior = False
        Me.listview_Zimmer.View = System.Windows.Forms.View.Details
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(553, 7)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(446, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 19)
        Me.Label1.TabIndex = 181
        Me.Label1.Text = "Suche:"
        '
        'Button_Aktualisieren
        '
        Me.Button_Aktualisieren.BackColor = System.Drawing.Color.White
        Me.Button_Aktualisieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Aktualisieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Aktualisieren.Image = My.Resources.Resources.aktualisieren
        Me.Button_Aktualisieren.Location = New System.Drawing.Point(763, 50)
        Me.Button_Aktualisieren.Name = "Button_Aktualisieren"
        Me.Button_Aktualisieren.Size = New System.Drawing.Size(28, 24)
        Me.Button_Aktualisieren.TabIndex = 193
        Me.Button_Aktualisieren.TabStop = False
        Me.Button_Aktualisieren.UseVisualStyleBackColor = False
        '
        'btn_sucheloeschen
        '
        Me.btn_sucheloeschen.BackColor = System.Drawing.Color.White
        Me.btn_sucheloeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_sucheloeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_sucheloeschen.Image = My.Resources.Resources.papierkorbschwarz16hoch
        Me.btn_sucheloeschen.Location = New System.Drawing.Point(729, 50)
        Me.btn_sucheloeschen.Name = "btn_sucheloeschen"
        Me.btn_sucheloeschen.Size = New System.Drawing.Size(28, 24)
        Me.btn_sucheloeschen.TabIndex = 192
        Me.btn_sucheloeschen.TabStop = False
        Me.btn_sucheloeschen.UseVisualStyleBackColor = False
        '
        'TextBox_suche
        '
        Me.TextBox_suche.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TextBox_suche.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox_suche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_suche.Location = New System.Drawing.Point(502, 50)
        Me.TextBox_suche.Name = "TextBox_suche"
        Me.TextBox_suche.Size = New System.Drawing.Size(221, 24)
        Me.TextBox_suche.TabIndex = 191
        Me.TextBox_suche.TabStop = False
        '
        'frm_AufZimmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(807, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Aktualisieren)
        Me.Controls.Add(Me.btn_sucheloeschen)
        Me.Controls.Add(Me.TextBox_suche)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.listview_Zimmer)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_buchen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_AufZimmer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - auf Zimmer transferieren"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents btn_buchen As Button
    Friend WithEvents btn_abbrechen As Button
    Friend WithEvents listview_Zimmer As ListView
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button_Aktualisieren As Button
    Friend WithEvents btn_sucheloeschen As Button
    Friend WithEvents TextBox_suche As TextBox
End Class
