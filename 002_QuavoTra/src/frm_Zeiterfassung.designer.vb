<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Zeiterfassung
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Zeiterfassung))
        Me.ComboBox_bediener = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.listview_Zeiterfassung = New System.Windows.Forms.ListView()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_RechnungDrucken = New System.Windows.Forms.Button()
        Me.btn_aendern = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker_MonatJahr = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_export = New System.Windows.Forms.Button()
        Me.CheckBox_AutoAnmelden = New System.Windows.Forms.CheckBox()
        Me.ComboBox_angemeldet = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_id = New System.Windows.Forms.Label()
        Me.TextBox_Aenderungsgrund = New System.Windows.Forms.TextBox()
        Me.lbl_bediener = New System.Windows.Forms.Label()
        Me.TextBox_Bediener = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lbl_Zeitspanne = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox_ArtNrPlus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_ArtNrMinus = New System.Windows.Forms.PictureBox()
        Me.btn_reset = New System.Windows.Forms.Button()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtNrPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtNrMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox_bediener
        '
        Me.ComboBox_bediener.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_bediener.FormattingEnabled = True
        Me.ComboBox_bediener.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_bediener.Location = New System.Drawing.Point(112, 67)
        Me.ComboBox_bediener.Name = "ComboBox_bediener"
        Me.ComboBox_bediener.Size = New System.Drawing.Size(209, 27)
        Me.ComboBox_bediener.TabIndex = 112
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(12, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 19)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Mitarbeiter:"
        '
        'listview_Zeiterfassung
        '
        Me.listview_Zeiterfassung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.listview_Zeiterfassung.FullRowSelect = True
        Me.listview_Zeiterfassung.GridLines = True
        Me.listview_Zeiterfassung.HideSelection = False
        Me.listview_Zeiterfassung.Location = New System.Drawing.Point(16, 129)
        Me.listview_Zeiterfassung.Name = "listview_Zeiterfassung"
        Me.listview_Zeiterfassung.Size = New System.Drawing.Size(746, 532)
        Me.listview_Zeiterfassung.TabIndex = 96
        Me.listview_Zeiterfassung.UseCompatibleStateImageBehavior = False
        Me.listview_Zeiterfassung.View = System.Windows.Forms.View.Details
        '
        'btn_ok
        '
        Me.btn_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ok.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ok.Location = New System.Drawing.Point(782, 679)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(206, 35)
        Me.btn_ok.TabIndex = 28
        Me.btn_ok.Text = "verlassen"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'btn_RechnungDrucken
        '
        Me.btn_RechnungDrucken.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_RechnungDrucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RechnungDrucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_RechnungDrucken.Image = My.Resources.Resources.pdf16
        Me.btn_RechnungDrucken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_RechnungDrucken.Location = New System.Drawing.Point(782, 515)
        Me.btn_RechnungDrucken.Name = "btn_RechnungDrucken"
        Me.btn_RechnungDrucken.Size = New System.Drawing.Size(206, 81)
        Me.btn_RechnungDrucken.TabIndex = 92
        Me.btn_RechnungDrucken.Text = " Bericht erstellen"
        Me.btn_RechnungDrucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_RechnungDrucken.UseVisualStyleBackColor = False
        '
        'btn_aendern
        '
        Me.btn_aendern.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_aendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_aendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_aendern.ForeColor = System.Drawing.Color.White
        Me.btn_aendern.Location = New System.Drawing.Point(782, 434)
        Me.btn_aendern.Name = "btn_aendern"
        Me.btn_aendern.Size = New System.Drawing.Size(206, 35)
        Me.btn_aendern.TabIndex = 114
        Me.btn_aendern.Text = "Abmeldezeitpunkt ändern"
        Me.btn_aendern.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(12, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 19)
        Me.Label1.TabIndex = 116
        Me.Label1.Text = "Monat:"
        '
        'DateTimePicker_MonatJahr
        '
        Me.DateTimePicker_MonatJahr.CustomFormat = "MMMM yyyy"
        Me.DateTimePicker_MonatJahr.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_MonatJahr.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_MonatJahr.Location = New System.Drawing.Point(145, 99)
        Me.DateTimePicker_MonatJahr.Name = "DateTimePicker_MonatJahr"
        Me.DateTimePicker_MonatJahr.Size = New System.Drawing.Size(145, 24)
        Me.DateTimePicker_MonatJahr.TabIndex = 117
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(778, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 19)
        Me.Label2.TabIndex = 118
        Me.Label2.Text = "Anmeldezeitpunkt:"
        '
        'DateTimePicker_von
        '
        Me.DateTimePicker_von.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.DateTimePicker_von.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_von.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_von.Location = New System.Drawing.Point(782, 151)
        Me.DateTimePicker_von.Name = "DateTimePicker_von"
        Me.DateTimePicker_von.Size = New System.Drawing.Size(206, 24)
        Me.DateTimePicker_von.TabIndex = 119
        '
        'DateTimePicker_bis
        '
        Me.DateTimePicker_bis.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.DateTimePicker_bis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_bis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_bis.Location = New System.Drawing.Point(782, 207)
        Me.DateTimePicker_bis.Name = "DateTimePicker_bis"
        Me.DateTimePicker_bis.Size = New System.Drawing.Size(206, 24)
        Me.DateTimePicker_bis.TabIndex = 120
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(778, 185)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 19)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "Abmeldezeitpunkt:"
        '
        'btn_export
        '
        Me.btn_export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_export.Location = New System.Drawing.Point(782, 626)
        Me.btn_export.Name = "btn_export"
        Me.btn_export.Size = New System.Drawing.Size(206, 35)
        Me.btn_export.TabIndex = 1
        Me.btn_export.Text = "CSV/XML Export"
        Me.btn_export.UseVisualStyleBackColor = True
        '
        'CheckBox_AutoAnmelden
        '
        Me.CheckBox_AutoAnmelden.AutoSize = True
        Me.CheckBox_AutoAnmelden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_AutoAnmelden.Location = New System.Drawing.Point(16, 686)
        Me.CheckBox_AutoAnmelden.Name = "CheckBox_AutoAnmelden"
        Me.CheckBox_AutoAnmelden.Size = New System.Drawing.Size(443, 23)
        Me.CheckBox_AutoAnmelden.TabIndex = 0
        Me.CheckBox_AutoAnmelden.Text = "Automatische Startzeiterfassung bei der ersten Benutzeranmeldung"
        Me.CheckBox_AutoAnmelden.UseVisualStyleBackColor = True
        '
        'ComboBox_angemeldet
        '
        Me.ComboBox_angemeldet.Enabled = False
        Me.ComboBox_angemeldet.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_angemeldet.FormattingEnabled = True
        Me.ComboBox_angemeldet.Items.AddRange(New Object() {"abgemeldet", "angemeldet"})
        Me.ComboBox_angemeldet.Location = New System.Drawing.Point(850, 251)
        Me.ComboBox_angemeldet.Name = "ComboBox_angemeldet"
        Me.ComboBox_angemeldet.Size = New System.Drawing.Size(138, 27)
        Me.ComboBox_angemeldet.TabIndex = 123
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(778, 254)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 19)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "Status:"
        '
        'lbl_id
        '
        Me.lbl_id.AutoSize = True
        Me.lbl_id.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_id.Location = New System.Drawing.Point(778, 383)
        Me.lbl_id.Name = "lbl_id"
        Me.lbl_id.Size = New System.Drawing.Size(156, 19)
        Me.lbl_id.TabIndex = 125
        Me.lbl_id.Text = "Änderungsgrund zu ID :"
        '
        'TextBox_Aenderungsgrund
        '
        Me.TextBox_Aenderungsgrund.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Aenderungsgrund.Location = New System.Drawing.Point(782, 405)
        Me.TextBox_Aenderungsgrund.Name = "TextBox_Aenderungsgrund"
        Me.TextBox_Aenderungsgrund.Size = New System.Drawing.Size(206, 24)
        Me.TextBox_Aenderungsgrund.TabIndex = 126
        '
        'lbl_bediener
        '
        Me.lbl_bediener.AutoSize = True
        Me.lbl_bediener.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_bediener.Location = New System.Drawing.Point(778, 286)
        Me.lbl_bediener.Name = "lbl_bediener"
        Me.lbl_bediener.Size = New System.Drawing.Size(66, 19)
        Me.lbl_bediener.TabIndex = 127
        Me.lbl_bediener.Text = "Benutzer:"
        '
        'TextBox_Bediener
        '
        Me.TextBox_Bediener.Enabled = False
        Me.TextBox_Bediener.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Bediener.Location = New System.Drawing.Point(850, 283)
        Me.TextBox_Bediener.Name = "TextBox_Bediener"
        Me.TextBox_Bediener.Size = New System.Drawing.Size(138, 24)
        Me.TextBox_Bediener.TabIndex = 128
        '
        'lbl_Zeitspanne
        '
        Me.lbl_Zeitspanne.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Zeitspanne.Location = New System.Drawing.Point(467, 104)
        Me.lbl_Zeitspanne.Name = "lbl_Zeitspanne"
        Me.lbl_Zeitspanne.Size = New System.Drawing.Size(295, 19)
        Me.lbl_Zeitspanne.TabIndex = 129
        Me.lbl_Zeitspanne.Text = "Zeitspanne gesamt: 0h 0m"
        Me.lbl_Zeitspanne.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.pdficon16
        Me.PictureBox4.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 23)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 198
        Me.PictureBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(37, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(273, 28)
        Me.Label5.TabIndex = 197
        Me.Label5.Text = "Zeiterfassung auswerten"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(750, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 196
        Me.pic_bonitflexX.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(777, 346)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 28)
        Me.Label7.TabIndex = 199
        Me.Label7.Text = "Korrekturen"
        '
        'PictureBox_ArtNrPlus
        '
        Me.PictureBox_ArtNrPlus.Image = My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_ArtNrPlus.Location = New System.Drawing.Point(296, 99)
        Me.PictureBox_ArtNrPlus.Name = "PictureBox_ArtNrPlus"
        Me.PictureBox_ArtNrPlus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtNrPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtNrPlus.TabIndex = 201
        Me.PictureBox_ArtNrPlus.TabStop = False
        '
        'PictureBox_ArtNrMinus
        '
        Me.PictureBox_ArtNrMinus.Image = My.Resources.Resources.Pfeil_links
        Me.PictureBox_ArtNrMinus.Location = New System.Drawing.Point(112, 99)
        Me.PictureBox_ArtNrMinus.Name = "PictureBox_ArtNrMinus"
        Me.PictureBox_ArtNrMinus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtNrMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtNrMinus.TabIndex = 200
        Me.PictureBox_ArtNrMinus.TabStop = False
        '
        'btn_reset
        '
        Me.btn_reset.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_reset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_reset.ForeColor = System.Drawing.Color.White
        Me.btn_reset.Image = My.Resources.Resources.aktualisieren
        Me.btn_reset.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_reset.Location = New System.Drawing.Point(339, 95)
        Me.btn_reset.Name = "btn_reset"
        Me.btn_reset.Size = New System.Drawing.Size(197, 30)
        Me.btn_reset.TabIndex = 217
        Me.btn_reset.TabStop = False
        Me.btn_reset.Text = " zeige aktuellen Monat"
        Me.btn_reset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_reset.UseVisualStyleBackColor = False
        '
        'frm_Zeiterfassung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.btn_reset)
        Me.Controls.Add(Me.PictureBox_ArtNrPlus)
        Me.Controls.Add(Me.PictureBox_ArtNrMinus)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_export)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.CheckBox_AutoAnmelden)
        Me.Controls.Add(Me.lbl_Zeitspanne)
        Me.Controls.Add(Me.TextBox_Bediener)
        Me.Controls.Add(Me.lbl_bediener)
        Me.Controls.Add(Me.TextBox_Aenderungsgrund)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox_angemeldet)
        Me.Controls.Add(Me.DateTimePicker_bis)
        Me.Controls.Add(Me.DateTimePicker_von)
        Me.Controls.Add(Me.DateTimePicker_MonatJahr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_aendern)
        Me.Controls.Add(Me.ComboBox_bediener)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.listview_Zeiterfassung)
        Me.Controls.Add(Me.btn_RechnungDrucken)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_id)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Zeiterfassung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Zeiterfassung auswerten"
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtNrPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtNrMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox_bediener As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents listview_Zeiterfassung As ListView
    Friend WithEvents btn_ok As Button
    Friend WithEvents btn_RechnungDrucken As Button
    Friend WithEvents btn_aendern As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents DateTimePicker_MonatJahr As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker_von As DateTimePicker
    Friend WithEvents DateTimePicker_bis As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents CheckBox_AutoAnmelden As CheckBox
    Friend WithEvents ComboBox_angemeldet As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lbl_id As Label
    Friend WithEvents TextBox_Aenderungsgrund As TextBox
    Friend WithEvents lbl_bediener As Label
    Friend WithEvents TextBox_Bediener As TextBox
    Friend WithEvents btn_export As Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lbl_Zeitspanne As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label7 As Label
    Friend WithEvents PictureBox_ArtNrPlus As PictureBox
    Friend WithEvents PictureBox_ArtNrMinus As PictureBox
    Friend WithEvents btn_reset As Button
End Class
