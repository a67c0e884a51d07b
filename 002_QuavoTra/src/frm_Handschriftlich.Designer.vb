<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Handschriftlich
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Handschriftlich))
        Me.btn_Speichern = New System.Windows.Forms.Button()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.lbl_Artikel = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox_duenn = New System.Windows.Forms.PictureBox()
        Me.TrackBar_Strichstaerke = New System.Windows.Forms.TrackBar()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_duenn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_Strichstaerke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Speichern
        '
        Me.btn_Speichern.BackColor = System.Drawing.Color.White
        Me.btn_Speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speichern.Image = Global.QuavoTra.My.Resources.Resources.floppyicon16
        Me.btn_Speichern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Speichern.Location = New System.Drawing.Point(12, 8)
        Me.btn_Speichern.Name = "btn_Speichern"
        Me.btn_Speichern.Size = New System.Drawing.Size(141, 63)
        Me.btn_Speichern.TabIndex = 148
        Me.btn_Speichern.Tag = "0"
        Me.btn_Speichern.Text = " Speichern"
        Me.btn_Speichern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Speichern.UseVisualStyleBackColor = False
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_abbrechen.Location = New System.Drawing.Point(159, 8)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(141, 63)
        Me.btn_abbrechen.TabIndex = 147
        Me.btn_abbrechen.Tag = "0"
        Me.btn_abbrechen.Text = "Abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'lbl_Artikel
        '
        Me.lbl_Artikel.AutoSize = True
        Me.lbl_Artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Artikel.Location = New System.Drawing.Point(306, 19)
        Me.lbl_Artikel.Name = "lbl_Artikel"
        Me.lbl_Artikel.Size = New System.Drawing.Size(208, 38)
        Me.lbl_Artikel.TabIndex = 150
        Me.lbl_Artikel.Text = "Handschriftliche Information zu " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wiener Schnitzel (1234)"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = Global.QuavoTra.My.Resources.Resources.weiss800x5001
        Me.PictureBox1.Location = New System.Drawing.Point(0, 81)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(836, 504)
        Me.PictureBox1.TabIndex = 149
        Me.PictureBox1.TabStop = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(586, 8)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 195
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox_duenn
        '
        Me.PictureBox_duenn.Image = Global.QuavoTra.My.Resources.Resources.pencil
        Me.PictureBox_duenn.Location = New System.Drawing.Point(811, 58)
        Me.PictureBox_duenn.Name = "PictureBox_duenn"
        Me.PictureBox_duenn.Size = New System.Drawing.Size(13, 20)
        Me.PictureBox_duenn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_duenn.TabIndex = 198
        Me.PictureBox_duenn.TabStop = False
        '
        'TrackBar_Strichstaerke
        '
        Me.TrackBar_Strichstaerke.Location = New System.Drawing.Point(582, 56)
        Me.TrackBar_Strichstaerke.Maximum = 20
        Me.TrackBar_Strichstaerke.Name = "TrackBar_Strichstaerke"
        Me.TrackBar_Strichstaerke.Size = New System.Drawing.Size(219, 45)
        Me.TrackBar_Strichstaerke.TabIndex = 199
        Me.TrackBar_Strichstaerke.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar_Strichstaerke.Value = 4
        '
        'frm_Handschriftlich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(836, 584)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox_duenn)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.lbl_Artikel)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_Speichern)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.TrackBar_Strichstaerke)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Handschriftlich"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_duenn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_Strichstaerke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_Speichern As Button
    Friend WithEvents btn_abbrechen As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lbl_Artikel As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox_duenn As PictureBox
    Friend WithEvents TrackBar_Strichstaerke As TrackBar
End Class
