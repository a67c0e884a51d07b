<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GarderobenKassenModus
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox_Garderobentextandrucken = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_GarderobenText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Garderobenkasse / Ticketdruck"
        '
        'CheckBox_Garderobentextandrucken
        '
        Me.CheckBox_Garderobentextandrucken.AutoSize = True
        Me.CheckBox_Garderobentextandrucken.Location = New System.Drawing.Point(17, 60)
        Me.CheckBox_Garderobentextandrucken.Name = "CheckBox_Garderobentextandrucken"
        Me.CheckBox_Garderobentextandrucken.TabIndex = 0
        Me.CheckBox_Garderobentextandrucken.Text = "Garderobenkassen-Modus (Text auf jeden Bon drucken)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Text am Bon / Ticket:"
        '
        'TextBox_GarderobenText
        '
        Me.TextBox_GarderobenText.Location = New System.Drawing.Point(17, 120)
        Me.TextBox_GarderobenText.MaxLength = 255
        Me.TextBox_GarderobenText.Multiline = True
        Me.TextBox_GarderobenText.Name = "TextBox_GarderobenText"
        Me.TextBox_GarderobenText.Size = New System.Drawing.Size(470, 80)
        Me.TextBox_GarderobenText.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(13, 210)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(474, 42)
        Me.Label2.Text = "Im Garderobenmodus steht statt ""Tisch: Nr."" nur der Tischname (die Garderobennummer) am Bon und an der Rechnung."
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Location = New System.Drawing.Point(17, 262)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(230, 35)
        Me.btn_speichern.TabIndex = 2
        Me.btn_speichern.Text = "speichern"
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Location = New System.Drawing.Point(257, 262)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(230, 35)
        Me.btn_schließen.TabIndex = 3
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'frm_GarderobenKassenModus
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(504, 312)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox_Garderobentextandrucken)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_GarderobenText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_GarderobenKassenModus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Garderobenkassen/Ticket Einstellungen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents CheckBox_Garderobentextandrucken As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_GarderobenText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_schließen As Button
End Class
