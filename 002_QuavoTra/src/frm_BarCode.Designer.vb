<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_BarCode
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_EANPreisPraefix = New System.Windows.Forms.TextBox()
        Me.TextBox_EANGewichtPraefix = New System.Windows.Forms.TextBox()
        Me.TextBox_EANMengePraefix = New System.Windows.Forms.TextBox()
        Me.CheckBox_EANPreis4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_EANGewicht4 = New System.Windows.Forms.CheckBox()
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
        Me.Label4.Text = "Erweiterte Barcodes (EAN-13)"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(13, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(560, 58)
        Me.Label5.Text = "Selbst codierte 13-stellige Barcodes: Stelle 1-2 Präfix, ab Stelle 3 die Artikelnummer (5 oder 4 Stellen), " &
            "Stelle 8-12 Preis in Cent, Gewicht in Gramm bzw. Menge in Stück."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Präfix Preis:"
        '
        'TextBox_EANPreisPraefix
        '
        Me.TextBox_EANPreisPraefix.Location = New System.Drawing.Point(160, 120)
        Me.TextBox_EANPreisPraefix.MaxLength = 2
        Me.TextBox_EANPreisPraefix.Name = "TextBox_EANPreisPraefix"
        Me.TextBox_EANPreisPraefix.Size = New System.Drawing.Size(50, 24)
        Me.TextBox_EANPreisPraefix.TabIndex = 0
        '
        'CheckBox_EANPreis4
        '
        Me.CheckBox_EANPreis4.AutoSize = True
        Me.CheckBox_EANPreis4.Location = New System.Drawing.Point(230, 122)
        Me.CheckBox_EANPreis4.Name = "CheckBox_EANPreis4"
        Me.CheckBox_EANPreis4.TabIndex = 1
        Me.CheckBox_EANPreis4.Text = "4-stellige Artikelnummer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Präfix Gewicht:"
        '
        'TextBox_EANGewichtPraefix
        '
        Me.TextBox_EANGewichtPraefix.Location = New System.Drawing.Point(160, 155)
        Me.TextBox_EANGewichtPraefix.MaxLength = 2
        Me.TextBox_EANGewichtPraefix.Name = "TextBox_EANGewichtPraefix"
        Me.TextBox_EANGewichtPraefix.Size = New System.Drawing.Size(50, 24)
        Me.TextBox_EANGewichtPraefix.TabIndex = 2
        '
        'CheckBox_EANGewicht4
        '
        Me.CheckBox_EANGewicht4.AutoSize = True
        Me.CheckBox_EANGewicht4.Location = New System.Drawing.Point(230, 157)
        Me.CheckBox_EANGewicht4.Name = "CheckBox_EANGewicht4"
        Me.CheckBox_EANGewicht4.TabIndex = 3
        Me.CheckBox_EANGewicht4.Text = "4-stellige Artikelnummer (Gewicht und Menge)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Präfix Menge:"
        '
        'TextBox_EANMengePraefix
        '
        Me.TextBox_EANMengePraefix.Location = New System.Drawing.Point(160, 190)
        Me.TextBox_EANMengePraefix.MaxLength = 2
        Me.TextBox_EANMengePraefix.Name = "TextBox_EANMengePraefix"
        Me.TextBox_EANMengePraefix.Size = New System.Drawing.Size(50, 24)
        Me.TextBox_EANMengePraefix.TabIndex = 4
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Location = New System.Drawing.Point(17, 236)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(270, 35)
        Me.btn_speichern.TabIndex = 5
        Me.btn_speichern.Text = "speichern"
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Location = New System.Drawing.Point(303, 236)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(270, 35)
        Me.btn_schließen.TabIndex = 6
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'frm_BarCode
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(590, 286)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_EANPreisPraefix)
        Me.Controls.Add(Me.CheckBox_EANPreis4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_EANGewichtPraefix)
        Me.Controls.Add(Me.CheckBox_EANGewicht4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_EANMengePraefix)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_BarCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Erweiterte Barcodes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox_EANPreisPraefix As TextBox
    Friend WithEvents TextBox_EANGewichtPraefix As TextBox
    Friend WithEvents TextBox_EANMengePraefix As TextBox
    Friend WithEvents CheckBox_EANPreis4 As CheckBox
    Friend WithEvents CheckBox_EANGewicht4 As CheckBox
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_schließen As Button
End Class
