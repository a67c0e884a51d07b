<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_HinweisDoppelstart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_HinweisDoppelstart))
        Me.btn_demo = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_demo
        '
        Me.btn_demo.BackColor = System.Drawing.Color.White
        Me.btn_demo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_demo.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_demo.Location = New System.Drawing.Point(604, 17)
        Me.btn_demo.Name = "btn_demo"
        Me.btn_demo.Size = New System.Drawing.Size(130, 49)
        Me.btn_demo.TabIndex = 28
        Me.btn_demo.Text = "&Ok"
        Me.btn_demo.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label8.Location = New System.Drawing.Point(269, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(309, 19)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Womöglich wurde TorleVia FlexX doppelt gestartet"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(267, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(228, 28)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Software läuft bereits"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 19)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_HinweisDoppelstart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(747, 79)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_demo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_HinweisDoppelstart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Doppelstart festgestellt ..."
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_demo As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
End Class
