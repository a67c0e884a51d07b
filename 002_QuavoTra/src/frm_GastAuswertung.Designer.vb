<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GastAuswertung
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.btn_anzeigen = New System.Windows.Forms.Button()
        Me.ListView_Auswertung = New System.Windows.Forms.ListView()
        Me.lbl_Summe = New System.Windows.Forms.Label()
        Me.btn_drucken = New System.Windows.Forms.Button()
        Me.btn_schliessen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "von"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "bis"
        '
        'DateTimePicker_von
        '
        Me.DateTimePicker_von.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_von.Location = New System.Drawing.Point(50, 12)
        Me.DateTimePicker_von.Name = "DateTimePicker_von"
        Me.DateTimePicker_von.Size = New System.Drawing.Size(140, 24)
        Me.DateTimePicker_von.TabIndex = 0
        '
        'DateTimePicker_bis
        '
        Me.DateTimePicker_bis.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_bis.Location = New System.Drawing.Point(232, 12)
        Me.DateTimePicker_bis.Name = "DateTimePicker_bis"
        Me.DateTimePicker_bis.Size = New System.Drawing.Size(140, 24)
        Me.DateTimePicker_bis.TabIndex = 1
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(384, 12)
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(200, 26)
        Me.ComboBox_Datenbank.TabIndex = 2
        '
        'btn_anzeigen
        '
        Me.btn_anzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_anzeigen.Location = New System.Drawing.Point(596, 8)
        Me.btn_anzeigen.Name = "btn_anzeigen"
        Me.btn_anzeigen.Size = New System.Drawing.Size(150, 34)
        Me.btn_anzeigen.TabIndex = 3
        Me.btn_anzeigen.Text = "anzeigen"
        '
        'ListView_Auswertung
        '
        Me.ListView_Auswertung.FullRowSelect = True
        Me.ListView_Auswertung.GridLines = True
        Me.ListView_Auswertung.Location = New System.Drawing.Point(12, 50)
        Me.ListView_Auswertung.Name = "ListView_Auswertung"
        Me.ListView_Auswertung.Size = New System.Drawing.Size(734, 440)
        Me.ListView_Auswertung.TabIndex = 4
        Me.ListView_Auswertung.View = System.Windows.Forms.View.Details
        '
        'lbl_Summe
        '
        Me.lbl_Summe.AutoSize = True
        Me.lbl_Summe.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Summe.Location = New System.Drawing.Point(12, 510)
        Me.lbl_Summe.Name = "lbl_Summe"
        '
        'btn_drucken
        '
        Me.btn_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_drucken.Location = New System.Drawing.Point(436, 500)
        Me.btn_drucken.Name = "btn_drucken"
        Me.btn_drucken.Size = New System.Drawing.Size(150, 50)
        Me.btn_drucken.TabIndex = 5
        Me.btn_drucken.Text = "drucken"
        '
        'btn_schliessen
        '
        Me.btn_schliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schliessen.Location = New System.Drawing.Point(596, 500)
        Me.btn_schliessen.Name = "btn_schliessen"
        Me.btn_schliessen.Size = New System.Drawing.Size(150, 50)
        Me.btn_schliessen.TabIndex = 6
        Me.btn_schliessen.Text = "schließen"
        '
        'frm_GastAuswertung
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(758, 562)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker_von)
        Me.Controls.Add(Me.DateTimePicker_bis)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.btn_anzeigen)
        Me.Controls.Add(Me.ListView_Auswertung)
        Me.Controls.Add(Me.lbl_Summe)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.btn_schliessen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_GastAuswertung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kundenumsätze"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker_von As DateTimePicker
    Friend WithEvents DateTimePicker_bis As DateTimePicker
    Friend WithEvents ComboBox_Datenbank As ComboBox
    Friend WithEvents btn_anzeigen As Button
    Friend WithEvents ListView_Auswertung As ListView
    Friend WithEvents lbl_Summe As Label
    Friend WithEvents btn_drucken As Button
    Friend WithEvents btn_schliessen As Button
End Class
