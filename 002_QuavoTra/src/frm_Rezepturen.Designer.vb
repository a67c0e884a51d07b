<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Rezepturen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Rezepturen))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.TextBox_Menge = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Lager = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Artikel = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.combobox_Artikelnummer = New System.Windows.Forms.ComboBox()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.ListView_rezeptur = New System.Windows.Forms.ListView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label_beschriftungUnterBilddatei = New System.Windows.Forms.Label()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(688, 332)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(192, 35)
        Me.btn_schließen.TabIndex = 28
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'TextBox_Menge
        '
        Me.TextBox_Menge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Menge.Location = New System.Drawing.Point(161, 284)
        Me.TextBox_Menge.Name = "TextBox_Menge"
        Me.TextBox_Menge.Size = New System.Drawing.Size(39, 24)
        Me.TextBox_Menge.TabIndex = 48
        Me.TextBox_Menge.Text = "100"
        Me.TextBox_Menge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(203, 287)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 19)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "%"
        '
        'ComboBox_Lager
        '
        Me.ComboBox_Lager.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Lager.FormattingEnabled = True
        Me.ComboBox_Lager.Items.AddRange(New Object() {"1", "2", "3"})
        Me.ComboBox_Lager.Location = New System.Drawing.Point(312, 284)
        Me.ComboBox_Lager.Name = "ComboBox_Lager"
        Me.ComboBox_Lager.Size = New System.Drawing.Size(43, 27)
        Me.ComboBox_Lager.TabIndex = 63
        Me.ComboBox_Lager.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(234, 287)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 19)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "vom Lager"
        '
        'ComboBox_Artikel
        '
        Me.ComboBox_Artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Artikel.FormattingEnabled = True
        Me.ComboBox_Artikel.Location = New System.Drawing.Point(161, 252)
        Me.ComboBox_Artikel.Name = "ComboBox_Artikel"
        Me.ComboBox_Artikel.Size = New System.Drawing.Size(272, 27)
        Me.ComboBox_Artikel.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.ComboBox_Artikel, "Nur Artikel mit einem Wert im Feld ""Gebinde"" werden hier angezeigt.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(12, 287)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 19)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Rezepturmenge:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(12, 255)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 19)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Rezepturbestandteil:"
        '
        'combobox_Artikelnummer
        '
        Me.combobox_Artikelnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.combobox_Artikelnummer.FormattingEnabled = True
        Me.combobox_Artikelnummer.Location = New System.Drawing.Point(744, 285)
        Me.combobox_Artikelnummer.Name = "combobox_Artikelnummer"
        Me.combobox_Artikelnummer.Size = New System.Drawing.Size(136, 27)
        Me.combobox_Artikelnummer.TabIndex = 66
        Me.combobox_Artikelnummer.Visible = False
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_loeschen.Enabled = False
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschen.ForeColor = System.Drawing.Color.White
        Me.btn_loeschen.Location = New System.Drawing.Point(688, 244)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(192, 35)
        Me.btn_loeschen.TabIndex = 58
        Me.btn_loeschen.Text = "bestandteil löschen"
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.White
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.Location = New System.Drawing.Point(490, 244)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(192, 35)
        Me.btn_speichern.TabIndex = 57
        Me.btn_speichern.Text = "Bestandteil hinzufügen"
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'ListView_rezeptur
        '
        Me.ListView_rezeptur.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_rezeptur.FullRowSelect = True
        Me.ListView_rezeptur.GridLines = True
        Me.ListView_rezeptur.HideSelection = False
        Me.ListView_rezeptur.Location = New System.Drawing.Point(15, 62)
        Me.ListView_rezeptur.Name = "ListView_rezeptur"
        Me.ListView_rezeptur.Size = New System.Drawing.Size(865, 174)
        Me.ListView_rezeptur.TabIndex = 92
        Me.ListView_rezeptur.UseCompatibleStateImageBehavior = False
        Me.ListView_rezeptur.View = System.Windows.Forms.View.Details
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.aufzaehlungszeichen
        Me.PictureBox6.Location = New System.Drawing.Point(15, 27)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(18, 17)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 472
        Me.PictureBox6.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(40, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(233, 28)
        Me.Label5.TabIndex = 471
        Me.Label5.Text = "Rezeptur / Stückliste"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(642, 8)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 470
        Me.pic_bonitflexX.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(363, 287)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 19)
        Me.Label6.TabIndex = 473
        Me.Label6.Text = "abbuchen"
        '
        'Label_beschriftungUnterBilddatei
        '
        Me.Label_beschriftungUnterBilddatei.AutoSize = True
        Me.Label_beschriftungUnterBilddatei.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_beschriftungUnterBilddatei.ForeColor = System.Drawing.Color.Gray
        Me.Label_beschriftungUnterBilddatei.Location = New System.Drawing.Point(11, 329)
        Me.Label_beschriftungUnterBilddatei.Name = "Label_beschriftungUnterBilddatei"
        Me.Label_beschriftungUnterBilddatei.Size = New System.Drawing.Size(639, 38)
        Me.Label_beschriftungUnterBilddatei.TabIndex = 474
        Me.Label_beschriftungUnterBilddatei.Text = resources.GetString("Label_beschriftungUnterBilddatei.Text")
        '
        'frm_Rezepturen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(895, 386)
        Me.Controls.Add(Me.Label_beschriftungUnterBilddatei)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.TextBox_Menge)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.ComboBox_Lager)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.combobox_Artikelnummer)
        Me.Controls.Add(Me.ComboBox_Artikel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ListView_rezeptur)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_speichern)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Rezepturen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Rezeptur  / Stückliste für Artikel XY"
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_schließen As System.Windows.Forms.Button
    Friend WithEvents btn_loeschen As System.Windows.Forms.Button
    Friend WithEvents btn_speichern As System.Windows.Forms.Button
    Friend WithEvents TextBox_Menge As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListView_rezeptur As System.Windows.Forms.ListView
    Friend WithEvents ComboBox_Artikel As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Lager As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents combobox_Artikelnummer As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pic_bonitflexX As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label_beschriftungUnterBilddatei As System.Windows.Forms.Label
End Class
