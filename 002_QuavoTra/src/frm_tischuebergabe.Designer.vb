<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_tischuebergabe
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

    'Wird vom Windows Form-Designer benötigt
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_tischuebergabe))
        Me.listview_Benutzer = New System.Windows.Forms.ListView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.btn_buchen = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'listview_Benutzer
        '
        Me.listview_Benutzer.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listview_Benutzer.FullRowSelect = True
        Me.listview_Benutzer.GridLines = True
        Me.listview_Benutzer.HideSelection = False
        Me.listview_Benutzer.Location = New System.Drawing.Point(12, 77)
        Me.listview_Benutzer.Name = "listview_Benutzer"
        Me.listview_Benutzer.Size = New System.Drawing.Size(717, 291)
        Me.listview_Benutzer.TabIndex = 106
        Me.listview_Benutzer.UseCompatibleStateImageBehavior = False
        Me.listview_Benutzer.View = System.Windows.Forms.View.Details
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label8.Location = New System.Drawing.Point(13, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(711, 19)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Übergeben Sie den Tisch an einen anderen Benutzer. Danach können Sie diesen Tisch" &
    " aber u.U. nicht mehr öffnen."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(331, 28)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Tischübergabe bei Revierzwang"
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.White
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abbrechen.Location = New System.Drawing.Point(500, 374)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(229, 66)
        Me.btn_abbrechen.TabIndex = 105
        Me.btn_abbrechen.Text = "abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'btn_buchen
        '
        Me.btn_buchen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_buchen.Enabled = False
        Me.btn_buchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_buchen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_buchen.ForeColor = System.Drawing.Color.White
        Me.btn_buchen.Location = New System.Drawing.Point(12, 374)
        Me.btn_buchen.Name = "btn_buchen"
        Me.btn_buchen.Size = New System.Drawing.Size(482, 66)
        Me.btn_buchen.TabIndex = 104
        Me.btn_buchen.Text = "Tisch übergeben"
        Me.btn_buchen.UseVisualStyleBackColor = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(491, 9)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_tischuebergabe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(743, 449)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.listview_Benutzer)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_buchen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_tischuebergabe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TorleVia FlexX PRO - Tischübergabe"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listview_Benutzer As ListView
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents btn_abbrechen As Button
    Friend WithEvents btn_buchen As Button
    Friend WithEvents pic_bonitflexX As PictureBox
End Class
