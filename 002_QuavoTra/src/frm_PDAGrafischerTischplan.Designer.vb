<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PDAGrafischerTischplan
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
        Me.ComboBox_Plan = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_Plan = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Tischnummer = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Links = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Oben = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Breite = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Hoehe = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox_Bild = New System.Windows.Forms.ComboBox()
        Me.btn_Farbe = New System.Windows.Forms.Button()
        Me.btn_neu = New System.Windows.Forms.Button()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.NumericUpDown_Tischnummer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Links, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Oben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Breite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Hoehe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Plan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Text = "Grafischer Tischplan für PDA"
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 62)
        Me.Label1.Text = "Plan:"
        Me.Label1.Name = "Label1"
        '
        'ComboBox_Plan
        '
        Me.ComboBox_Plan.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.ComboBox_Plan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Plan.Location = New System.Drawing.Point(60, 58)
        Me.ComboBox_Plan.Size = New System.Drawing.Size(80, 27)
        Me.ComboBox_Plan.TabIndex = 0
        Me.ComboBox_Plan.Name = "ComboBox_Plan"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(160, 62)
        Me.Label2.Text = "Tische und Elemente mit der Maus verschieben."
        Me.Label2.Name = "Label2"
        '
        'Panel_Plan
        '
        Me.Panel_Plan.BackColor = System.Drawing.Color.White
        Me.Panel_Plan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Plan.Location = New System.Drawing.Point(14, 95)
        Me.Panel_Plan.Size = New System.Drawing.Size(242, 302)
        Me.Panel_Plan.Name = "Panel_Plan"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(280, 98)
        Me.Label3.Text = "Tischnummer (0 = Dekoration):"
        Me.Label3.Name = "Label3"
        '
        'NumericUpDown_Tischnummer
        '
        Me.NumericUpDown_Tischnummer.Location = New System.Drawing.Point(500, 95)
        Me.NumericUpDown_Tischnummer.Maximum = 9999
        Me.NumericUpDown_Tischnummer.Size = New System.Drawing.Size(90, 24)
        Me.NumericUpDown_Tischnummer.TabIndex = 1
        Me.NumericUpDown_Tischnummer.Name = "NumericUpDown_Tischnummer"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 133)
        Me.Label5.Text = "Links:"
        Me.Label5.Name = "Label5"
        '
        'NumericUpDown_Links
        '
        Me.NumericUpDown_Links.Location = New System.Drawing.Point(500, 130)
        Me.NumericUpDown_Links.Maximum = 1000
        Me.NumericUpDown_Links.Size = New System.Drawing.Size(90, 24)
        Me.NumericUpDown_Links.TabIndex = 2
        Me.NumericUpDown_Links.Name = "NumericUpDown_Links"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(280, 168)
        Me.Label6.Text = "Oben:"
        Me.Label6.Name = "Label6"
        '
        'NumericUpDown_Oben
        '
        Me.NumericUpDown_Oben.Location = New System.Drawing.Point(500, 165)
        Me.NumericUpDown_Oben.Maximum = 1000
        Me.NumericUpDown_Oben.Size = New System.Drawing.Size(90, 24)
        Me.NumericUpDown_Oben.TabIndex = 3
        Me.NumericUpDown_Oben.Name = "NumericUpDown_Oben"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(280, 203)
        Me.Label7.Text = "Breite:"
        Me.Label7.Name = "Label7"
        '
        'NumericUpDown_Breite
        '
        Me.NumericUpDown_Breite.Location = New System.Drawing.Point(500, 200)
        Me.NumericUpDown_Breite.Maximum = 1000
        Me.NumericUpDown_Breite.Size = New System.Drawing.Size(90, 24)
        Me.NumericUpDown_Breite.TabIndex = 4
        Me.NumericUpDown_Breite.Name = "NumericUpDown_Breite"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(280, 238)
        Me.Label8.Text = "Höhe:"
        Me.Label8.Name = "Label8"
        '
        'NumericUpDown_Hoehe
        '
        Me.NumericUpDown_Hoehe.Location = New System.Drawing.Point(500, 235)
        Me.NumericUpDown_Hoehe.Maximum = 1000
        Me.NumericUpDown_Hoehe.Size = New System.Drawing.Size(90, 24)
        Me.NumericUpDown_Hoehe.TabIndex = 5
        Me.NumericUpDown_Hoehe.Name = "NumericUpDown_Hoehe"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(280, 273)
        Me.Label9.Text = "Bild / Text:"
        Me.Label9.Name = "Label9"
        '
        'ComboBox_Bild
        '
        Me.ComboBox_Bild.Items.AddRange(New Object() {"", "PFEIL OBEN", "PFEIL UNTEN", "PFEIL LINKS", "PFEIL RECHTS", "PFLANZE1", "PFLANZE2", "PFLANZE3"})
        Me.ComboBox_Bild.Location = New System.Drawing.Point(420, 270)
        Me.ComboBox_Bild.Size = New System.Drawing.Size(170, 27)
        Me.ComboBox_Bild.TabIndex = 6
        Me.ComboBox_Bild.Name = "ComboBox_Bild"
        '
        'btn_Farbe
        '
        Me.btn_Farbe.BackColor = System.Drawing.Color.White
        Me.btn_Farbe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Farbe.Location = New System.Drawing.Point(420, 305)
        Me.btn_Farbe.Size = New System.Drawing.Size(170, 30)
        Me.btn_Farbe.TabIndex = 7
        Me.btn_Farbe.Text = "Farbe ..."
        Me.btn_Farbe.UseVisualStyleBackColor = False
        Me.btn_Farbe.Name = "btn_Farbe"
        '
        'btn_neu
        '
        Me.btn_neu.BackColor = System.Drawing.Color.White
        Me.btn_neu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_neu.Location = New System.Drawing.Point(280, 362)
        Me.btn_neu.Size = New System.Drawing.Size(150, 35)
        Me.btn_neu.TabIndex = 8
        Me.btn_neu.Text = "neuer Tisch"
        Me.btn_neu.UseVisualStyleBackColor = False
        Me.btn_neu.Name = "btn_neu"
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.White
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Location = New System.Drawing.Point(440, 362)
        Me.btn_loeschen.Size = New System.Drawing.Size(150, 35)
        Me.btn_loeschen.TabIndex = 9
        Me.btn_loeschen.Text = "Element löschen"
        Me.btn_loeschen.UseVisualStyleBackColor = False
        Me.btn_loeschen.Name = "btn_loeschen"
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Location = New System.Drawing.Point(280, 412)
        Me.btn_speichern.Size = New System.Drawing.Size(150, 35)
        Me.btn_speichern.TabIndex = 10
        Me.btn_speichern.Text = "speichern"
        Me.btn_speichern.UseVisualStyleBackColor = False
        Me.btn_speichern.Name = "btn_speichern"
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Location = New System.Drawing.Point(440, 412)
        Me.btn_schließen.Size = New System.Drawing.Size(150, 35)
        Me.btn_schließen.TabIndex = 11
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        Me.btn_schließen.Name = "btn_schließen"
        '
        'ColorDialog1
        '
        '
        'frm_PDAGrafischerTischplan
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(610, 462)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_Plan)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel_Plan)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDown_Tischnummer)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumericUpDown_Links)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NumericUpDown_Oben)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NumericUpDown_Breite)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.NumericUpDown_Hoehe)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBox_Bild)
        Me.Controls.Add(Me.btn_Farbe)
        Me.Controls.Add(Me.btn_neu)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grafischer Tischplan PDA"
        Me.Name = "frm_PDAGrafischerTischplan"
        CType(Me.NumericUpDown_Tischnummer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Links, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Oben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Breite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Hoehe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Plan.ResumeLayout(False)
        Me.Panel_Plan.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox_Plan As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel_Plan As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents NumericUpDown_Tischnummer As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents NumericUpDown_Links As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents NumericUpDown_Oben As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents NumericUpDown_Breite As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents NumericUpDown_Hoehe As NumericUpDown
    Friend WithEvents Label9 As Label
    Friend WithEvents ComboBox_Bild As ComboBox
    Friend WithEvents btn_Farbe As Button
    Friend WithEvents btn_neu As Button
    Friend WithEvents btn_loeschen As Button
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_schließen As Button
    Friend WithEvents ColorDialog1 As ColorDialog
End Class
