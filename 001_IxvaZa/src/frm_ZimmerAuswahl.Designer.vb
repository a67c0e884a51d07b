<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ZimmerAuswahl
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ZimmerAuswahl))
        Me.btn_Abbruch = New System.Windows.Forms.Button
        Me.btn_beenden = New System.Windows.Forms.Button
        Me.lbl_Titel = New System.Windows.Forms.Label
        Me.ListBox_Zimmer = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'btn_Abbruch
        '
        Me.btn_Abbruch.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_Abbruch.ForeColor = System.Drawing.Color.White
        Me.btn_Abbruch.Location = New System.Drawing.Point(173, 346)
        Me.btn_Abbruch.Name = "btn_Abbruch"
        Me.btn_Abbruch.Size = New System.Drawing.Size(68, 54)
        Me.btn_Abbruch.TabIndex = 57
        Me.btn_Abbruch.Text = "Abbruch"
        '
        'btn_beenden
        '
        Me.btn_beenden.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_beenden.Enabled = False
        Me.btn_beenden.ForeColor = System.Drawing.Color.Black
        Me.btn_beenden.Location = New System.Drawing.Point(0, 346)
        Me.btn_beenden.Name = "btn_beenden"
        Me.btn_beenden.Size = New System.Drawing.Size(175, 54)
        Me.btn_beenden.TabIndex = 56
        Me.btn_beenden.Text = "Auf Zimmer"
        '
        'lbl_Titel
        '
        Me.lbl_Titel.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lbl_Titel.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(241, 53)
        Me.lbl_Titel.Text = "Auf Zimmer buchen"
        Me.lbl_Titel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ListBox_Zimmer
        '
        Me.ListBox_Zimmer.BackColor = System.Drawing.Color.White
        Me.ListBox_Zimmer.Location = New System.Drawing.Point(0, 46)
        Me.ListBox_Zimmer.Name = "ListBox_Zimmer"
        Me.ListBox_Zimmer.Size = New System.Drawing.Size(241, 310)
        Me.ListBox_Zimmer.TabIndex = 59
        '
        'frm_ZimmerAuswahl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Abbruch)
        Me.Controls.Add(Me.btn_beenden)
        Me.Controls.Add(Me.ListBox_Zimmer)
        Me.Controls.Add(Me.lbl_Titel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frm_ZimmerAuswahl"
        Me.Tag = "frm_ZimmerAuswahl "
        Me.Text = "frm_ZimmerAuswahl "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Abbruch As System.Windows.Forms.Button
    Friend WithEvents btn_beenden As System.Windows.Forms.Button
    Friend WithEvents lbl_Titel As System.Windows.Forms.Label
    Friend WithEvents ListBox_Zimmer As System.Windows.Forms.ListBox
End Class
