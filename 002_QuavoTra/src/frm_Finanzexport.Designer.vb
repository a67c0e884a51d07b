<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Finanzexport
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Zielordner = New System.Windows.Forms.TextBox()
        Me.btn_Ordner = New System.Windows.Forms.Button()
        Me.CheckBox_Rechnungen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Artikelumsaetze = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Tagab = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Protokoll = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Artikelstamm = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kundendatenbank = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Zeiterfassung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kassenbuch = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Lagerzugaenge = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Efsta = New System.Windows.Forms.CheckBox()
        Me.CheckBox_XML = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Periodisch = New System.Windows.Forms.CheckBox()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.btn_export = New System.Windows.Forms.Button()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Text = "Datenexport, Finanzexport"
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(14, 50)
        Me.Label5.Size = New System.Drawing.Size(560, 40)
        Me.Label5.Text = "Datenträgerbereitstellung nach GDPdU bzw. §131 BAO: die gewählten Tabellen werden als CSV-Dateien in einen neuen Unterordner geschrieben."
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 103)
        Me.Label1.Text = "Umsatzdatenbank:"
        Me.Label1.Name = "Label1"
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(150, 99)
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(300, 27)
        Me.ComboBox_Datenbank.TabIndex = 0
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 140)
        Me.Label2.Text = "Zielordner:"
        Me.Label2.Name = "Label2"
        '
        'TextBox_Zielordner
        '
        Me.TextBox_Zielordner.Location = New System.Drawing.Point(150, 137)
        Me.TextBox_Zielordner.Size = New System.Drawing.Size(370, 24)
        Me.TextBox_Zielordner.TabIndex = 1
        Me.TextBox_Zielordner.Name = "TextBox_Zielordner"
        '
        'btn_Ordner
        '
        Me.btn_Ordner.BackColor = System.Drawing.Color.White
        Me.btn_Ordner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Ordner.Location = New System.Drawing.Point(526, 135)
        Me.btn_Ordner.Size = New System.Drawing.Size(48, 28)
        Me.btn_Ordner.TabIndex = 2
        Me.btn_Ordner.Text = "..."
        Me.btn_Ordner.UseVisualStyleBackColor = False
        Me.btn_Ordner.Name = "btn_Ordner"
        '
        'CheckBox_Rechnungen
        '
        Me.CheckBox_Rechnungen.AutoSize = True
        Me.CheckBox_Rechnungen.Location = New System.Drawing.Point(18, 178)
        Me.CheckBox_Rechnungen.TabIndex = 3
        Me.CheckBox_Rechnungen.Text = "Rechnungen"
        Me.CheckBox_Rechnungen.Name = "CheckBox_Rechnungen"
        '
        'CheckBox_Artikelumsaetze
        '
        Me.CheckBox_Artikelumsaetze.AutoSize = True
        Me.CheckBox_Artikelumsaetze.Location = New System.Drawing.Point(300, 178)
        Me.CheckBox_Artikelumsaetze.TabIndex = 4
        Me.CheckBox_Artikelumsaetze.Text = "Artikelumsätze"
        Me.CheckBox_Artikelumsaetze.Name = "CheckBox_Artikelumsaetze"
        '
        'CheckBox_Tagab
        '
        Me.CheckBox_Tagab.AutoSize = True
        Me.CheckBox_Tagab.Location = New System.Drawing.Point(18, 208)
        Me.CheckBox_Tagab.TabIndex = 5
        Me.CheckBox_Tagab.Text = "Tagesabschlüsse"
        Me.CheckBox_Tagab.Name = "CheckBox_Tagab"
        '
        'CheckBox_Protokoll
        '
        Me.CheckBox_Protokoll.AutoSize = True
        Me.CheckBox_Protokoll.Location = New System.Drawing.Point(300, 208)
        Me.CheckBox_Protokoll.TabIndex = 6
        Me.CheckBox_Protokoll.Text = "Änderungsprotokoll"
        Me.CheckBox_Protokoll.Name = "CheckBox_Protokoll"
        '
        'CheckBox_Artikelstamm
        '
        Me.CheckBox_Artikelstamm.AutoSize = True
        Me.CheckBox_Artikelstamm.Location = New System.Drawing.Point(18, 238)
        Me.CheckBox_Artikelstamm.TabIndex = 7
        Me.CheckBox_Artikelstamm.Text = "Artikeldaten"
        Me.CheckBox_Artikelstamm.Name = "CheckBox_Artikelstamm"
        '
        'CheckBox_Kundendatenbank
        '
        Me.CheckBox_Kundendatenbank.AutoSize = True
        Me.CheckBox_Kundendatenbank.Location = New System.Drawing.Point(300, 238)
        Me.CheckBox_Kundendatenbank.TabIndex = 8
        Me.CheckBox_Kundendatenbank.Text = "Kundendaten"
        Me.CheckBox_Kundendatenbank.Name = "CheckBox_Kundendatenbank"
        '
        'CheckBox_Zeiterfassung
        '
        Me.CheckBox_Zeiterfassung.AutoSize = True
        Me.CheckBox_Zeiterfassung.Location = New System.Drawing.Point(18, 268)
        Me.CheckBox_Zeiterfassung.TabIndex = 9
        Me.CheckBox_Zeiterfassung.Text = "Zeiterfassung"
        Me.CheckBox_Zeiterfassung.Name = "CheckBox_Zeiterfassung"
        '
        'CheckBox_Kassenbuch
        '
        Me.CheckBox_Kassenbuch.AutoSize = True
        Me.CheckBox_Kassenbuch.Location = New System.Drawing.Point(300, 268)
        Me.CheckBox_Kassenbuch.TabIndex = 10
        Me.CheckBox_Kassenbuch.Text = "Kassenbuch"
        Me.CheckBox_Kassenbuch.Name = "CheckBox_Kassenbuch"
        '
        'CheckBox_Lagerzugaenge
        '
        Me.CheckBox_Lagerzugaenge.AutoSize = True
        Me.CheckBox_Lagerzugaenge.Location = New System.Drawing.Point(18, 298)
        Me.CheckBox_Lagerzugaenge.TabIndex = 11
        Me.CheckBox_Lagerzugaenge.Text = "Lagerbewegungen"
        Me.CheckBox_Lagerzugaenge.Name = "CheckBox_Lagerzugaenge"
        '
        'CheckBox_Efsta
        '
        Me.CheckBox_Efsta.AutoSize = True
        Me.CheckBox_Efsta.Location = New System.Drawing.Point(300, 298)
        Me.CheckBox_Efsta.TabIndex = 12
        Me.CheckBox_Efsta.Text = "Fiskal-Export (EFSTA DEP bzw. DSFinV-K)"
        Me.CheckBox_Efsta.Name = "CheckBox_Efsta"
        '
        'CheckBox_XML
        '
        Me.CheckBox_XML.AutoSize = True
        Me.CheckBox_XML.Location = New System.Drawing.Point(18, 338)
        Me.CheckBox_XML.TabIndex = 14
        Me.CheckBox_XML.Text = "zusätzlich XML-Dateien schreiben"
        Me.CheckBox_XML.Name = "CheckBox_XML"
        '
        'CheckBox_Periodisch
        '
        Me.CheckBox_Periodisch.AutoSize = True
        Me.CheckBox_Periodisch.Location = New System.Drawing.Point(18, 368)
        Me.CheckBox_Periodisch.TabIndex = 15
        Me.CheckBox_Periodisch.Text = "bei jedem Programmende automatisch in den Zielordner exportieren"
        Me.CheckBox_Periodisch.Name = "CheckBox_Periodisch"
        '
        'Label_Status
        '
        Me.Label_Status.AutoSize = True
        Me.Label_Status.Location = New System.Drawing.Point(14, 404)
        Me.Label_Status.Text = ""
        Me.Label_Status.Name = "Label_Status"
        '
        'btn_export
        '
        Me.btn_export.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export.Location = New System.Drawing.Point(18, 433)
        Me.btn_export.Size = New System.Drawing.Size(270, 35)
        Me.btn_export.TabIndex = 16
        Me.btn_export.Text = "Export starten"
        Me.btn_export.UseVisualStyleBackColor = False
        Me.btn_export.Name = "btn_export"
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Location = New System.Drawing.Point(304, 433)
        Me.btn_schließen.Size = New System.Drawing.Size(270, 35)
        Me.btn_schließen.TabIndex = 17
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        Me.btn_schließen.Name = "btn_schließen"
        '
        'FolderBrowserDialog1
        '
        '
        'frm_Finanzexport
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(592, 483)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Zielordner)
        Me.Controls.Add(Me.btn_Ordner)
        Me.Controls.Add(Me.CheckBox_Rechnungen)
        Me.Controls.Add(Me.CheckBox_Artikelumsaetze)
        Me.Controls.Add(Me.CheckBox_Tagab)
        Me.Controls.Add(Me.CheckBox_Protokoll)
        Me.Controls.Add(Me.CheckBox_Artikelstamm)
        Me.Controls.Add(Me.CheckBox_Kundendatenbank)
        Me.Controls.Add(Me.CheckBox_Zeiterfassung)
        Me.Controls.Add(Me.CheckBox_Kassenbuch)
        Me.Controls.Add(Me.CheckBox_Lagerzugaenge)
        Me.Controls.Add(Me.CheckBox_Efsta)
        Me.Controls.Add(Me.CheckBox_XML)
        Me.Controls.Add(Me.CheckBox_Periodisch)
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.btn_export)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datenexport, Finanzexport"
        Me.Name = "frm_Finanzexport"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox_Datenbank As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_Zielordner As TextBox
    Friend WithEvents btn_Ordner As Button
    Friend WithEvents CheckBox_Rechnungen As CheckBox
    Friend WithEvents CheckBox_Artikelumsaetze As CheckBox
    Friend WithEvents CheckBox_Tagab As CheckBox
    Friend WithEvents CheckBox_Protokoll As CheckBox
    Friend WithEvents CheckBox_Artikelstamm As CheckBox
    Friend WithEvents CheckBox_Kundendatenbank As CheckBox
    Friend WithEvents CheckBox_Zeiterfassung As CheckBox
    Friend WithEvents CheckBox_Kassenbuch As CheckBox
    Friend WithEvents CheckBox_Lagerzugaenge As CheckBox
    Friend WithEvents CheckBox_Efsta As CheckBox
    Friend WithEvents CheckBox_XML As CheckBox
    Friend WithEvents CheckBox_Periodisch As CheckBox
    Friend WithEvents Label_Status As Label
    Friend WithEvents btn_export As Button
    Friend WithEvents btn_schließen As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
End Class
