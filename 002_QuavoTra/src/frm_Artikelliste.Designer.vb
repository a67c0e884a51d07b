<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Artikelliste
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Artikelgruppe = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Lagerartikel = New System.Windows.Forms.CheckBox()
        Me.btn_anzeigen = New System.Windows.Forms.Button()
        Me.ListView_Artikel = New System.Windows.Forms.ListView()
        Me.Label_Summe = New System.Windows.Forms.Label()
        Me.btn_drucken = New System.Windows.Forms.Button()
        Me.btn_export = New System.Windows.Forms.Button()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Text = "Artikelliste"
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 62)
        Me.Label3.Text = "Artikelgruppe:"
        Me.Label3.Name = "Label3"
        '
        'ComboBox_Artikelgruppe
        '
        Me.ComboBox_Artikelgruppe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Artikelgruppe.Location = New System.Drawing.Point(120, 58)
        Me.ComboBox_Artikelgruppe.Size = New System.Drawing.Size(250, 27)
        Me.ComboBox_Artikelgruppe.TabIndex = 1
        Me.ComboBox_Artikelgruppe.Name = "ComboBox_Artikelgruppe"
        '
        'CheckBox_Lagerartikel
        '
        Me.CheckBox_Lagerartikel.AutoSize = True
        Me.CheckBox_Lagerartikel.Location = New System.Drawing.Point(390, 60)
        Me.CheckBox_Lagerartikel.TabIndex = 2
        Me.CheckBox_Lagerartikel.Text = "nur Artikel mit Lagerstand"
        Me.CheckBox_Lagerartikel.Name = "CheckBox_Lagerartikel"
        '
        'btn_anzeigen
        '
        Me.btn_anzeigen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_anzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_anzeigen.Location = New System.Drawing.Point(800, 55)
        Me.btn_anzeigen.Size = New System.Drawing.Size(190, 32)
        Me.btn_anzeigen.TabIndex = 5
        Me.btn_anzeigen.Text = "anzeigen"
        Me.btn_anzeigen.UseVisualStyleBackColor = False
        Me.btn_anzeigen.Name = "btn_anzeigen"
        '
        'ListView_Artikel
        '
        Me.ListView_Artikel.FullRowSelect = True
        Me.ListView_Artikel.GridLines = True
        Me.ListView_Artikel.HideSelection = False
        Me.ListView_Artikel.Location = New System.Drawing.Point(14, 100)
        Me.ListView_Artikel.Size = New System.Drawing.Size(976, 540)
        Me.ListView_Artikel.TabIndex = 6
        Me.ListView_Artikel.UseCompatibleStateImageBehavior = False
        Me.ListView_Artikel.View = System.Windows.Forms.View.Details
        Me.ListView_Artikel.Name = "ListView_Artikel"
        '
        'Label_Summe
        '
        Me.Label_Summe.AutoSize = True
        Me.Label_Summe.Location = New System.Drawing.Point(14, 650)
        Me.Label_Summe.Text = ""
        Me.Label_Summe.Name = "Label_Summe"
        '
        'btn_drucken
        '
        Me.btn_drucken.BackColor = System.Drawing.Color.White
        Me.btn_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_drucken.Location = New System.Drawing.Point(420, 665)
        Me.btn_drucken.Size = New System.Drawing.Size(180, 35)
        Me.btn_drucken.TabIndex = 7
        Me.btn_drucken.Text = "Liste drucken"
        Me.btn_drucken.UseVisualStyleBackColor = False
        Me.btn_drucken.Name = "btn_drucken"
        '
        'btn_export
        '
        Me.btn_export.BackColor = System.Drawing.Color.White
        Me.btn_export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export.Location = New System.Drawing.Point(610, 665)
        Me.btn_export.Size = New System.Drawing.Size(180, 35)
        Me.btn_export.TabIndex = 8
        Me.btn_export.Text = "CSV exportieren"
        Me.btn_export.UseVisualStyleBackColor = False
        Me.btn_export.Name = "btn_export"
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Location = New System.Drawing.Point(800, 665)
        Me.btn_schließen.Size = New System.Drawing.Size(190, 35)
        Me.btn_schließen.TabIndex = 9
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        Me.btn_schließen.Name = "btn_schließen"
        '
        'frm_Artikelliste
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 712)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox_Artikelgruppe)
        Me.Controls.Add(Me.CheckBox_Lagerartikel)
        Me.Controls.Add(Me.btn_anzeigen)
        Me.Controls.Add(Me.ListView_Artikel)
        Me.Controls.Add(Me.Label_Summe)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.btn_export)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Artikelliste drucken"
        Me.Name = "frm_Artikelliste"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox_Artikelgruppe As ComboBox
    Friend WithEvents CheckBox_Lagerartikel As CheckBox
    Friend WithEvents btn_anzeigen As Button
    Friend WithEvents ListView_Artikel As ListView
    Friend WithEvents Label_Summe As Label
    Friend WithEvents btn_drucken As Button
    Friend WithEvents btn_export As Button
    Friend WithEvents btn_schließen As Button
End Class
