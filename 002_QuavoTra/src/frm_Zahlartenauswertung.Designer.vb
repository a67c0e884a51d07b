<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Zahlartenauswertung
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
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.btn_anzeigen = New System.Windows.Forms.Button()
        Me.ListView_Zahlarten = New System.Windows.Forms.ListView()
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
        Me.Label4.Text = "Zahlartbericht"
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 62)
        Me.Label1.Text = "von:"
        Me.Label1.Name = "Label1"
        '
        'DateTimePicker_von
        '
        Me.DateTimePicker_von.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.DateTimePicker_von.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_von.Location = New System.Drawing.Point(50, 58)
        Me.DateTimePicker_von.Size = New System.Drawing.Size(190, 24)
        Me.DateTimePicker_von.Name = "DateTimePicker_von"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(255, 62)
        Me.Label2.Text = "bis:"
        Me.Label2.Name = "Label2"
        '
        'DateTimePicker_bis
        '
        Me.DateTimePicker_bis.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.DateTimePicker_bis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_bis.Location = New System.Drawing.Point(288, 58)
        Me.DateTimePicker_bis.Size = New System.Drawing.Size(190, 24)
        Me.DateTimePicker_bis.Name = "DateTimePicker_bis"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(495, 62)
        Me.Label3.Text = "Datenbank:"
        Me.Label3.Name = "Label3"
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(580, 58)
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(200, 27)
        Me.ComboBox_Datenbank.TabIndex = 4
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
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
        'ListView_Zahlarten
        '
        Me.ListView_Zahlarten.FullRowSelect = True
        Me.ListView_Zahlarten.GridLines = True
        Me.ListView_Zahlarten.HideSelection = False
        Me.ListView_Zahlarten.Location = New System.Drawing.Point(14, 100)
        Me.ListView_Zahlarten.Size = New System.Drawing.Size(976, 540)
        Me.ListView_Zahlarten.TabIndex = 6
        Me.ListView_Zahlarten.UseCompatibleStateImageBehavior = False
        Me.ListView_Zahlarten.View = System.Windows.Forms.View.Details
        Me.ListView_Zahlarten.Name = "ListView_Zahlarten"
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
        'frm_Zahlartenauswertung
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 712)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker_von)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker_bis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.btn_anzeigen)
        Me.Controls.Add(Me.ListView_Zahlarten)
        Me.Controls.Add(Me.Label_Summe)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.btn_export)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zahlartbericht"
        Me.Name = "frm_Zahlartenauswertung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DateTimePicker_von As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker_bis As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox_Datenbank As ComboBox
    Friend WithEvents btn_anzeigen As Button
    Friend WithEvents ListView_Zahlarten As ListView
    Friend WithEvents Label_Summe As Label
    Friend WithEvents btn_drucken As Button
    Friend WithEvents btn_export As Button
    Friend WithEvents btn_schließen As Button
End Class
