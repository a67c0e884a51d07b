<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DongleAbfrage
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_ausgabe = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_ausgabe
        '
        Me.lbl_ausgabe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_ausgabe.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!)
        Me.lbl_ausgabe.Name = "lbl_ausgabe"
        Me.lbl_ausgabe.Text = "Suche USB Lizenzmodul ..."
        Me.lbl_ausgabe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_DongleAbfrage
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(460, 110)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_ausgabe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_DongleAbfrage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lizenzmodul"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbl_ausgabe As Label
End Class
