<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_VirtuelleKundenanzeige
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_VirtuelleKundenanzeige))
        Me.Label_Zeile2 = New System.Windows.Forms.Label()
        Me.Label_Zeile1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_Zeile2
        '
        Me.Label_Zeile2.AutoSize = True
        Me.Label_Zeile2.BackColor = System.Drawing.Color.Black
        Me.Label_Zeile2.Font = New System.Drawing.Font("Courier New", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Zeile2.Location = New System.Drawing.Point(0, 80)
        Me.Label_Zeile2.Name = "Label_Zeile2"
        Me.Label_Zeile2.Size = New System.Drawing.Size(678, 73)
        Me.Label_Zeile2.TabIndex = 68
        Me.Label_Zeile2.Text = "in unserem Hause!"
        '
        'Label_Zeile1
        '
        Me.Label_Zeile1.AutoSize = True
        Me.Label_Zeile1.BackColor = System.Drawing.Color.Black
        Me.Label_Zeile1.Font = New System.Drawing.Font("Courier New", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Zeile1.Location = New System.Drawing.Point(0, 0)
        Me.Label_Zeile1.Name = "Label_Zeile1"
        Me.Label_Zeile1.Size = New System.Drawing.Size(754, 73)
        Me.Label_Zeile1.TabIndex = 69
        Me.Label_Zeile1.Text = "Herzlich willkommen"
        '
        'FRM_VirtuelleKundenanzeige
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(762, 153)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Zeile1)
        Me.Controls.Add(Me.Label_Zeile2)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(100, 10)
        Me.Name = "FRM_VirtuelleKundenanzeige"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_Zeile2 As Label
    Friend WithEvents Label_Zeile1 As Label
End Class
