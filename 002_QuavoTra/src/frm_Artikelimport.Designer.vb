<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Artikelimport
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
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_CSVDatei = New System.Windows.Forms.TextBox()
        Me.btn_CSVDateiAuswaehlen = New System.Windows.Forms.Button()
        Me.btn_Testimport = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.lbl_spalten = New System.Windows.Forms.Label()
        Me.lbl_zeilen = New System.Windows.Forms.Label()
        Me.lbl_Trennzeichen = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.lbl_zuordnung = New System.Windows.Forms.Label()
        Me.ComboBox_Datensatz = New System.Windows.Forms.ComboBox()
        Me.btn_zuordnen = New System.Windows.Forms.Button()
        Me.btn_entfernen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btn_import = New System.Windows.Forms.Button()
        Me.lbl_status = New System.Windows.Forms.Label()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Text = "Artikelimport aus CSV-Dateien"
        Me.Label4.Name = "Label4"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 71)
        Me.Label15.Text = "CSV-Datei:"
        Me.Label15.Name = "Label15"
        '
        'TextBox_CSVDatei
        '
        Me.TextBox_CSVDatei.Location = New System.Drawing.Point(118, 68)
        Me.TextBox_CSVDatei.Size = New System.Drawing.Size(493, 24)
        Me.TextBox_CSVDatei.TabIndex = 0
        Me.TextBox_CSVDatei.Name = "TextBox_CSVDatei"
        '
        'btn_CSVDateiAuswaehlen
        '
        Me.btn_CSVDateiAuswaehlen.BackColor = System.Drawing.Color.White
        Me.btn_CSVDateiAuswaehlen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CSVDateiAuswaehlen.Location = New System.Drawing.Point(118, 98)
        Me.btn_CSVDateiAuswaehlen.Size = New System.Drawing.Size(211, 35)
        Me.btn_CSVDateiAuswaehlen.TabIndex = 1
        Me.btn_CSVDateiAuswaehlen.Text = "1. CSV-Datei auswählen"
        Me.btn_CSVDateiAuswaehlen.UseVisualStyleBackColor = False
        Me.btn_CSVDateiAuswaehlen.Name = "btn_CSVDateiAuswaehlen"
        '
        'btn_Testimport
        '
        Me.btn_Testimport.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Testimport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Testimport.Location = New System.Drawing.Point(335, 98)
        Me.btn_Testimport.Size = New System.Drawing.Size(272, 35)
        Me.btn_Testimport.TabIndex = 2
        Me.btn_Testimport.Text = "2. Datei verarbeiten"
        Me.btn_Testimport.UseVisualStyleBackColor = False
        Me.btn_Testimport.Name = "btn_Testimport"
        '
        'ListBox1
        '
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Location = New System.Drawing.Point(17, 139)
        Me.ListBox1.Size = New System.Drawing.Size(970, 137)
        Me.ListBox1.TabIndex = 3
        Me.ListBox1.Name = "ListBox1"
        '
        'lbl_spalten
        '
        Me.lbl_spalten.AutoSize = True
        Me.lbl_spalten.Location = New System.Drawing.Point(15, 283)
        Me.lbl_spalten.Text = "Anzahl Spalten:"
        Me.lbl_spalten.Name = "lbl_spalten"
        '
        'lbl_zeilen
        '
        Me.lbl_zeilen.AutoSize = True
        Me.lbl_zeilen.Location = New System.Drawing.Point(173, 283)
        Me.lbl_zeilen.Text = "Anzahl Datensätze:"
        Me.lbl_zeilen.Name = "lbl_zeilen"
        '
        'lbl_Trennzeichen
        '
        Me.lbl_Trennzeichen.AutoSize = True
        Me.lbl_Trennzeichen.Location = New System.Drawing.Point(371, 283)
        Me.lbl_Trennzeichen.Text = "Trennzeichen:"
        Me.lbl_Trennzeichen.Name = "lbl_Trennzeichen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 318)
        Me.Label1.Text = "Importdatensatz (Spalte der CSV-Datei):"
        Me.Label1.Name = "Label1"
        '
        'ListBox2
        '
        Me.ListBox2.Location = New System.Drawing.Point(17, 342)
        Me.ListBox2.Size = New System.Drawing.Size(304, 270)
        Me.ListBox2.TabIndex = 4
        Me.ListBox2.Name = "ListBox2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(331, 318)
        Me.Label3.Text = "Artikelfeld:"
        Me.Label3.Name = "Label3"
        '
        'ListBox3
        '
        Me.ListBox3.Enabled = False
        Me.ListBox3.Location = New System.Drawing.Point(335, 342)
        Me.ListBox3.Size = New System.Drawing.Size(304, 270)
        Me.ListBox3.TabIndex = 5
        Me.ListBox3.Name = "ListBox3"
        '
        'lbl_zuordnung
        '
        Me.lbl_zuordnung.AutoSize = True
        Me.lbl_zuordnung.Location = New System.Drawing.Point(653, 318)
        Me.lbl_zuordnung.Text = "Artikelfeld zu Importdatensatz:"
        Me.lbl_zuordnung.Name = "lbl_zuordnung"
        '
        'ComboBox_Datensatz
        '
        Me.ComboBox_Datensatz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Datensatz.Location = New System.Drawing.Point(657, 342)
        Me.ComboBox_Datensatz.Size = New System.Drawing.Size(330, 27)
        Me.ComboBox_Datensatz.TabIndex = 6
        Me.ComboBox_Datensatz.Name = "ComboBox_Datensatz"
        '
        'btn_zuordnen
        '
        Me.btn_zuordnen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_zuordnen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_zuordnen.Location = New System.Drawing.Point(657, 375)
        Me.btn_zuordnen.Size = New System.Drawing.Size(127, 35)
        Me.btn_zuordnen.TabIndex = 7
        Me.btn_zuordnen.Text = "zuordnen"
        Me.btn_zuordnen.UseVisualStyleBackColor = False
        Me.btn_zuordnen.Name = "btn_zuordnen"
        '
        'btn_entfernen
        '
        Me.btn_entfernen.BackColor = System.Drawing.Color.White
        Me.btn_entfernen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_entfernen.Location = New System.Drawing.Point(790, 375)
        Me.btn_entfernen.Size = New System.Drawing.Size(197, 35)
        Me.btn_entfernen.TabIndex = 8
        Me.btn_entfernen.Text = "Zuordnung entfernen"
        Me.btn_entfernen.UseVisualStyleBackColor = False
        Me.btn_entfernen.Name = "btn_entfernen"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(657, 420)
        Me.Label2.Size = New System.Drawing.Size(330, 60)
        Me.Label2.Text = "Vorhandene Artikelnummern werden aktualisiert, neue Artikel angefügt. Felder ohne Zuordnung bleiben unverändert."
        Me.Label2.Name = "Label2"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(657, 490)
        Me.ProgressBar1.Size = New System.Drawing.Size(330, 23)
        Me.ProgressBar1.Visible = False
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'btn_import
        '
        Me.btn_import.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_import.Location = New System.Drawing.Point(657, 557)
        Me.btn_import.Size = New System.Drawing.Size(330, 55)
        Me.btn_import.TabIndex = 9
        Me.btn_import.Text = "Artikeldaten importieren"
        Me.btn_import.UseVisualStyleBackColor = False
        Me.btn_import.Name = "btn_import"
        '
        'lbl_status
        '
        Me.lbl_status.AutoSize = True
        Me.lbl_status.Location = New System.Drawing.Point(15, 625)
        Me.lbl_status.Text = ""
        Me.lbl_status.Name = "lbl_status"
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Location = New System.Drawing.Point(764, 653)
        Me.btn_schließen.Size = New System.Drawing.Size(223, 35)
        Me.btn_schließen.TabIndex = 10
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        Me.btn_schließen.Name = "btn_schließen"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "CSV-Dateien (*.csv;*.txt)|*.csv;*.txt|Alle Dateien (*.*)|*.*"
        '
        'frm_Artikelimport
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 700)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBox_CSVDatei)
        Me.Controls.Add(Me.btn_CSVDateiAuswaehlen)
        Me.Controls.Add(Me.btn_Testimport)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.lbl_spalten)
        Me.Controls.Add(Me.lbl_zeilen)
        Me.Controls.Add(Me.lbl_Trennzeichen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.lbl_zuordnung)
        Me.Controls.Add(Me.ComboBox_Datensatz)
        Me.Controls.Add(Me.btn_zuordnen)
        Me.Controls.Add(Me.btn_entfernen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btn_import)
        Me.Controls.Add(Me.lbl_status)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Artikelimport"
        Me.Name = "frm_Artikelimport"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBox_CSVDatei As TextBox
    Friend WithEvents btn_CSVDateiAuswaehlen As Button
    Friend WithEvents btn_Testimport As Button
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents lbl_spalten As Label
    Friend WithEvents lbl_zeilen As Label
    Friend WithEvents lbl_Trennzeichen As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents lbl_zuordnung As Label
    Friend WithEvents ComboBox_Datensatz As ComboBox
    Friend WithEvents btn_zuordnen As Button
    Friend WithEvents btn_entfernen As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents btn_import As Button
    Friend WithEvents lbl_status As Label
    Friend WithEvents btn_schließen As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
