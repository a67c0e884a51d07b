<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_onlinepruefung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_onlinepruefung))
        Me.Panel_Grundeinstellungen = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.pic_xXunten1 = New System.Windows.Forms.PictureBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel_Grundeinstellungen.SuspendLayout()
        CType(Me.pic_xXunten1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Grundeinstellungen
        '
        Me.Panel_Grundeinstellungen.BackColor = System.Drawing.Color.White
        Me.Panel_Grundeinstellungen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Grundeinstellungen.Controls.Add(Me.Label1)
        Me.Panel_Grundeinstellungen.Controls.Add(Me.Label_Status)
        Me.Panel_Grundeinstellungen.Controls.Add(Me.pic_xXunten1)
        Me.Panel_Grundeinstellungen.Location = New System.Drawing.Point(-1, -1)
        Me.Panel_Grundeinstellungen.Name = "Panel_Grundeinstellungen"
        Me.Panel_Grundeinstellungen.Size = New System.Drawing.Size(650, 82)
        Me.Panel_Grundeinstellungen.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(111, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(384, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Der Verbindungsaufbau und die Lizenzermittlung kann einige Sekunden dauern."
        '
        'Label_Status
        '
        Me.Label_Status.AutoSize = True
        Me.Label_Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Status.Location = New System.Drawing.Point(109, 20)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(408, 25)
        Me.Label_Status.TabIndex = 31
        Me.Label_Status.Text = "Verbindung zum Server wird aufgebaut ..."
        '
        'pic_xXunten1
        '
        Me.pic_xXunten1.Image = My.Resources.Resources.xX_big
        Me.pic_xXunten1.Location = New System.Drawing.Point(9, 6)
        Me.pic_xXunten1.Name = "pic_xXunten1"
        Me.pic_xXunten1.Size = New System.Drawing.Size(84, 67)
        Me.pic_xXunten1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_xXunten1.TabIndex = 3
        Me.pic_xXunten1.TabStop = False
        '
        'frm_onlinepruefung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 78)
        Me.Controls.Add(Me.Panel_Grundeinstellungen)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_onlinepruefung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TorleVia FlexX Online Lizenzprüfung"
        Me.Panel_Grundeinstellungen.ResumeLayout(False)
        Me.Panel_Grundeinstellungen.PerformLayout()
        CType(Me.pic_xXunten1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Grundeinstellungen As Panel
    Friend WithEvents pic_xXunten1 As PictureBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Label_Status As Label
    Friend WithEvents Label1 As Label
End Class
