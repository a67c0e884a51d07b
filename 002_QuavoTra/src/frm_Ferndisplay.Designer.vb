<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Ferndisplay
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
        Me.ComboBox_Kennung = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Tisch = New System.Windows.Forms.TextBox()
        Me.RadioButton_offen = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Archiv = New System.Windows.Forms.RadioButton()
        Me.btn_anzeigen = New System.Windows.Forms.Button()
        Me.ListView_Ferndisplay = New System.Windows.Forms.ListView()
        Me.Label_Anzahl = New System.Windows.Forms.Label()
        Me.btn_abrufen = New System.Windows.Forms.Button()
        Me.btn_wiederherstellen = New System.Windows.Forms.Button()
        Me.btn_Konfiguration = New System.Windows.Forms.Button()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Text = "Küchendisplay / Ferndisplay"
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 62)
        Me.Label1.Text = "Display:"
        Me.Label1.Name = "Label1"
        '
        'ComboBox_Kennung
        '
        Me.ComboBox_Kennung.Items.AddRange(New Object() {"alle Displays", "Ferndisplay 1", "Ferndisplay 2", "Ferndisplay 3"})
        Me.ComboBox_Kennung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Kennung.Location = New System.Drawing.Point(80, 58)
        Me.ComboBox_Kennung.Size = New System.Drawing.Size(170, 27)
        Me.ComboBox_Kennung.TabIndex = 0
        Me.ComboBox_Kennung.Name = "ComboBox_Kennung"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 62)
        Me.Label2.Text = "Tisch:"
        Me.Label2.Name = "Label2"
        '
        'TextBox_Tisch
        '
        Me.TextBox_Tisch.Location = New System.Drawing.Point(318, 58)
        Me.TextBox_Tisch.Size = New System.Drawing.Size(70, 24)
        Me.TextBox_Tisch.TabIndex = 1
        Me.TextBox_Tisch.Name = "TextBox_Tisch"
        '
        'RadioButton_offen
        '
        Me.RadioButton_offen.AutoSize = True
        Me.RadioButton_offen.Checked = True
        Me.RadioButton_offen.Location = New System.Drawing.Point(410, 60)
        Me.RadioButton_offen.TabIndex = 2
        Me.RadioButton_offen.Text = "offene Bestellungen"
        Me.RadioButton_offen.Name = "RadioButton_offen"
        '
        'RadioButton_Archiv
        '
        Me.RadioButton_Archiv.AutoSize = True
        Me.RadioButton_Archiv.Location = New System.Drawing.Point(580, 60)
        Me.RadioButton_Archiv.TabIndex = 3
        Me.RadioButton_Archiv.Text = "Archiv (erledigt)"
        Me.RadioButton_Archiv.Name = "RadioButton_Archiv"
        '
        'btn_anzeigen
        '
        Me.btn_anzeigen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_anzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_anzeigen.Location = New System.Drawing.Point(800, 55)
        Me.btn_anzeigen.Size = New System.Drawing.Size(190, 32)
        Me.btn_anzeigen.TabIndex = 4
        Me.btn_anzeigen.Text = "anzeigen"
        Me.btn_anzeigen.UseVisualStyleBackColor = False
        Me.btn_anzeigen.Name = "btn_anzeigen"
        '
        'ListView_Ferndisplay
        '
        Me.ListView_Ferndisplay.FullRowSelect = True
        Me.ListView_Ferndisplay.GridLines = True
        Me.ListView_Ferndisplay.HideSelection = False
        Me.ListView_Ferndisplay.Location = New System.Drawing.Point(14, 100)
        Me.ListView_Ferndisplay.Size = New System.Drawing.Size(976, 540)
        Me.ListView_Ferndisplay.TabIndex = 5
        Me.ListView_Ferndisplay.UseCompatibleStateImageBehavior = False
        Me.ListView_Ferndisplay.View = System.Windows.Forms.View.Details
        Me.ListView_Ferndisplay.Name = "ListView_Ferndisplay"
        '
        'Label_Anzahl
        '
        Me.Label_Anzahl.AutoSize = True
        Me.Label_Anzahl.Location = New System.Drawing.Point(14, 650)
        Me.Label_Anzahl.Text = ""
        Me.Label_Anzahl.Name = "Label_Anzahl"
        '
        'btn_abrufen
        '
        Me.btn_abrufen.BackColor = System.Drawing.Color.White
        Me.btn_abrufen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abrufen.Location = New System.Drawing.Point(14, 665)
        Me.btn_abrufen.Size = New System.Drawing.Size(220, 35)
        Me.btn_abrufen.TabIndex = 6
        Me.btn_abrufen.Text = "Abrufen (Gang freigeben)"
        Me.btn_abrufen.UseVisualStyleBackColor = False
        Me.btn_abrufen.Name = "btn_abrufen"
        '
        'btn_wiederherstellen
        '
        Me.btn_wiederherstellen.BackColor = System.Drawing.Color.White
        Me.btn_wiederherstellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_wiederherstellen.Location = New System.Drawing.Point(244, 665)
        Me.btn_wiederherstellen.Size = New System.Drawing.Size(200, 35)
        Me.btn_wiederherstellen.TabIndex = 7
        Me.btn_wiederherstellen.Text = "zurück auf das Display"
        Me.btn_wiederherstellen.UseVisualStyleBackColor = False
        Me.btn_wiederherstellen.Name = "btn_wiederherstellen"
        '
        'btn_Konfiguration
        '
        Me.btn_Konfiguration.BackColor = System.Drawing.Color.White
        Me.btn_Konfiguration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Konfiguration.Location = New System.Drawing.Point(454, 665)
        Me.btn_Konfiguration.Size = New System.Drawing.Size(200, 35)
        Me.btn_Konfiguration.TabIndex = 8
        Me.btn_Konfiguration.Text = "Display-Konfiguration"
        Me.btn_Konfiguration.UseVisualStyleBackColor = False
        Me.btn_Konfiguration.Name = "btn_Konfiguration"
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
        'frm_Ferndisplay
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 712)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_Kennung)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Tisch)
        Me.Controls.Add(Me.RadioButton_offen)
        Me.Controls.Add(Me.RadioButton_Archiv)
        Me.Controls.Add(Me.btn_anzeigen)
        Me.Controls.Add(Me.ListView_Ferndisplay)
        Me.Controls.Add(Me.Label_Anzahl)
        Me.Controls.Add(Me.btn_abrufen)
        Me.Controls.Add(Me.btn_wiederherstellen)
        Me.Controls.Add(Me.btn_Konfiguration)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Küchendisplay / Ferndisplay"
        Me.Name = "frm_Ferndisplay"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox_Kennung As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_Tisch As TextBox
    Friend WithEvents RadioButton_offen As RadioButton
    Friend WithEvents RadioButton_Archiv As RadioButton
    Friend WithEvents btn_anzeigen As Button
    Friend WithEvents ListView_Ferndisplay As ListView
    Friend WithEvents Label_Anzahl As Label
    Friend WithEvents btn_abrufen As Button
    Friend WithEvents btn_wiederherstellen As Button
    Friend WithEvents btn_Konfiguration As Button
    Friend WithEvents btn_schließen As Button
End Class
