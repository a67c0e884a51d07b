<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Lieferservices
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Lieferservices))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Cash = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox_aktivieren = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Modulaktivierung = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_APIKey = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Card = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_Plattform = New System.Windows.Forms.ComboBox()
        Me.CheckBox_BestellzettelAutomatisch = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_Drucker = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Adressenspeichern = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox_Steuer = New System.Windows.Forms.ComboBox()
        Me.CheckBox_InterneBelege = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox_Auge = New System.Windows.Forms.PictureBox()
        Me.Button_Verbindungstest = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button_MergePortArchivieren = New System.Windows.Forms.Button()
        Me.PictureBox_GruenerHaken = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CheckBox_Teldrucken = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox_Drucker1 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox_Drucker2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Verzoegerung = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.PictureBox_Auge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_GruenerHaken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Verzoegerung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(20, 169)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 19)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Zahlart für Barzahlung:"
        '
        'ComboBox_Cash
        '
        Me.ComboBox_Cash.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Cash.FormattingEnabled = True
        Me.ComboBox_Cash.Location = New System.Drawing.Point(224, 166)
        Me.ComboBox_Cash.Name = "ComboBox_Cash"
        Me.ComboBox_Cash.Size = New System.Drawing.Size(362, 27)
        Me.ComboBox_Cash.TabIndex = 65
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(305, 28)
        Me.Label8.TabIndex = 183
        Me.Label8.Text = "Lieferservices konfigurieren"
        '
        'CheckBox_aktivieren
        '
        Me.CheckBox_aktivieren.AutoSize = True
        Me.CheckBox_aktivieren.Checked = True
        Me.CheckBox_aktivieren.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_aktivieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_aktivieren.Location = New System.Drawing.Point(224, 123)
        Me.CheckBox_aktivieren.Name = "CheckBox_aktivieren"
        Me.CheckBox_aktivieren.Size = New System.Drawing.Size(173, 23)
        Me.CheckBox_aktivieren.TabIndex = 185
        Me.CheckBox_aktivieren.Text = "Lieferservices aktivieren"
        Me.CheckBox_aktivieren.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(20, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 19)
        Me.Label1.TabIndex = 187
        Me.Label1.Text = "Modulaktivierung:"
        '
        'TextBox_Modulaktivierung
        '
        Me.TextBox_Modulaktivierung.BackColor = System.Drawing.Color.White
        Me.TextBox_Modulaktivierung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Modulaktivierung.Location = New System.Drawing.Point(224, 63)
        Me.TextBox_Modulaktivierung.Name = "TextBox_Modulaktivierung"
        Me.TextBox_Modulaktivierung.Size = New System.Drawing.Size(362, 24)
        Me.TextBox_Modulaktivierung.TabIndex = 186
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(20, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 19)
        Me.Label2.TabIndex = 189
        Me.Label2.Text = "API-Key:"
        '
        'TextBox_APIKey
        '
        Me.TextBox_APIKey.BackColor = System.Drawing.Color.White
        Me.TextBox_APIKey.Enabled = False
        Me.TextBox_APIKey.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_APIKey.Location = New System.Drawing.Point(224, 93)
        Me.TextBox_APIKey.Name = "TextBox_APIKey"
        Me.TextBox_APIKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_APIKey.Size = New System.Drawing.Size(362, 24)
        Me.TextBox_APIKey.TabIndex = 188
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(20, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 19)
        Me.Label4.TabIndex = 192
        Me.Label4.Text = "Zahlart für Kartenzahlung:"
        '
        'ComboBox_Card
        '
        Me.ComboBox_Card.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Card.FormattingEnabled = True
        Me.ComboBox_Card.Location = New System.Drawing.Point(224, 199)
        Me.ComboBox_Card.Name = "ComboBox_Card"
        Me.ComboBox_Card.Size = New System.Drawing.Size(362, 27)
        Me.ComboBox_Card.TabIndex = 191
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(20, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 19)
        Me.Label5.TabIndex = 194
        Me.Label5.Text = "Zahlart für 'bereits bezahlt':"
        '
        'ComboBox_Plattform
        '
        Me.ComboBox_Plattform.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Plattform.FormattingEnabled = True
        Me.ComboBox_Plattform.Location = New System.Drawing.Point(224, 232)
        Me.ComboBox_Plattform.Name = "ComboBox_Plattform"
        Me.ComboBox_Plattform.Size = New System.Drawing.Size(362, 27)
        Me.ComboBox_Plattform.TabIndex = 193
        '
        'CheckBox_BestellzettelAutomatisch
        '
        Me.CheckBox_BestellzettelAutomatisch.AutoSize = True
        Me.CheckBox_BestellzettelAutomatisch.Checked = True
        Me.CheckBox_BestellzettelAutomatisch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_BestellzettelAutomatisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_BestellzettelAutomatisch.Location = New System.Drawing.Point(224, 392)
        Me.CheckBox_BestellzettelAutomatisch.Name = "CheckBox_BestellzettelAutomatisch"
        Me.CheckBox_BestellzettelAutomatisch.Size = New System.Drawing.Size(348, 23)
        Me.CheckBox_BestellzettelAutomatisch.TabIndex = 195
        Me.CheckBox_BestellzettelAutomatisch.Text = "automatisch Bestellzettel bei Bestelleingang drucken"
        Me.CheckBox_BestellzettelAutomatisch.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(20, 290)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 19)
        Me.Label6.TabIndex = 197
        Me.Label6.Text = "Drucker für Bestellzettel:"
        '
        'ComboBox_Drucker
        '
        Me.ComboBox_Drucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Drucker.FormattingEnabled = True
        Me.ComboBox_Drucker.Location = New System.Drawing.Point(224, 287)
        Me.ComboBox_Drucker.Name = "ComboBox_Drucker"
        Me.ComboBox_Drucker.Size = New System.Drawing.Size(362, 27)
        Me.ComboBox_Drucker.TabIndex = 196
        '
        'CheckBox_Adressenspeichern
        '
        Me.CheckBox_Adressenspeichern.AutoSize = True
        Me.CheckBox_Adressenspeichern.Checked = True
        Me.CheckBox_Adressenspeichern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Adressenspeichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Adressenspeichern.Location = New System.Drawing.Point(224, 480)
        Me.CheckBox_Adressenspeichern.Name = "CheckBox_Adressenspeichern"
        Me.CheckBox_Adressenspeichern.Size = New System.Drawing.Size(466, 23)
        Me.CheckBox_Adressenspeichern.TabIndex = 198
        Me.CheckBox_Adressenspeichern.Text = "Für jede Bestellung einen Kundendatensatz anlegen (Duplikate möglich)"
        Me.CheckBox_Adressenspeichern.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(20, 440)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(196, 19)
        Me.Label7.TabIndex = 200
        Me.Label7.Text = "Steuersatz unbekannte Artikel:"
        '
        'ComboBox_Steuer
        '
        Me.ComboBox_Steuer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Steuer.FormattingEnabled = True
        Me.ComboBox_Steuer.Location = New System.Drawing.Point(224, 437)
        Me.ComboBox_Steuer.Name = "ComboBox_Steuer"
        Me.ComboBox_Steuer.Size = New System.Drawing.Size(107, 27)
        Me.ComboBox_Steuer.TabIndex = 199
        '
        'CheckBox_InterneBelege
        '
        Me.CheckBox_InterneBelege.AutoSize = True
        Me.CheckBox_InterneBelege.Checked = True
        Me.CheckBox_InterneBelege.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_InterneBelege.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_InterneBelege.Location = New System.Drawing.Point(224, 505)
        Me.CheckBox_InterneBelege.Name = "CheckBox_InterneBelege"
        Me.CheckBox_InterneBelege.Size = New System.Drawing.Size(452, 23)
        Me.CheckBox_InterneBelege.TabIndex = 204
        Me.CheckBox_InterneBelege.Text = "interne Küchen- und Schankbelege bei Rechnungserstellung drucken"
        Me.CheckBox_InterneBelege.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label9.Location = New System.Drawing.Point(337, 440)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 19)
        Me.Label9.TabIndex = 205
        Me.Label9.Text = "%"
        '
        'PictureBox_Auge
        '
        Me.PictureBox_Auge.Image = Global.QuavoTra.My.Resources.Resources.auge
        Me.PictureBox_Auge.Location = New System.Drawing.Point(591, 99)
        Me.PictureBox_Auge.Name = "PictureBox_Auge"
        Me.PictureBox_Auge.Size = New System.Drawing.Size(24, 14)
        Me.PictureBox_Auge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Auge.TabIndex = 206
        Me.PictureBox_Auge.TabStop = False
        '
        'Button_Verbindungstest
        '
        Me.Button_Verbindungstest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Verbindungstest.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Verbindungstest.Image = Global.QuavoTra.My.Resources.Resources.sendenempfangen
        Me.Button_Verbindungstest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Verbindungstest.Location = New System.Drawing.Point(408, 577)
        Me.Button_Verbindungstest.Name = "Button_Verbindungstest"
        Me.Button_Verbindungstest.Size = New System.Drawing.Size(192, 35)
        Me.Button_Verbindungstest.TabIndex = 203
        Me.Button_Verbindungstest.Text = " Verbindungstest"
        Me.Button_Verbindungstest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Verbindungstest.UseVisualStyleBackColor = True
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(24, 577)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 202
        Me.pic_bonitflexX.TabStop = False
        '
        'Button_MergePortArchivieren
        '
        Me.Button_MergePortArchivieren.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortArchivieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortArchivieren.Image = Global.QuavoTra.My.Resources.Resources.floppyicon16
        Me.Button_MergePortArchivieren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortArchivieren.Location = New System.Drawing.Point(606, 577)
        Me.Button_MergePortArchivieren.Name = "Button_MergePortArchivieren"
        Me.Button_MergePortArchivieren.Size = New System.Drawing.Size(192, 35)
        Me.Button_MergePortArchivieren.TabIndex = 201
        Me.Button_MergePortArchivieren.Text = " speichern"
        Me.Button_MergePortArchivieren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortArchivieren.UseVisualStyleBackColor = True
        '
        'PictureBox_GruenerHaken
        '
        Me.PictureBox_GruenerHaken.Image = Global.QuavoTra.My.Resources.Resources.gruenerhaken
        Me.PictureBox_GruenerHaken.Location = New System.Drawing.Point(591, 64)
        Me.PictureBox_GruenerHaken.Name = "PictureBox_GruenerHaken"
        Me.PictureBox_GruenerHaken.Size = New System.Drawing.Size(30, 23)
        Me.PictureBox_GruenerHaken.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_GruenerHaken.TabIndex = 190
        Me.PictureBox_GruenerHaken.TabStop = False
        Me.PictureBox_GruenerHaken.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = Global.QuavoTra.My.Resources.Resources.lieferdienste
        Me.PictureBox2.Location = New System.Drawing.Point(606, 166)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(192, 148)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 184
        Me.PictureBox2.TabStop = False
        '
        'CheckBox_Teldrucken
        '
        Me.CheckBox_Teldrucken.AutoSize = True
        Me.CheckBox_Teldrucken.Checked = True
        Me.CheckBox_Teldrucken.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Teldrucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Teldrucken.Location = New System.Drawing.Point(224, 531)
        Me.CheckBox_Teldrucken.Name = "CheckBox_Teldrucken"
        Me.CheckBox_Teldrucken.Size = New System.Drawing.Size(296, 23)
        Me.CheckBox_Teldrucken.TabIndex = 207
        Me.CheckBox_Teldrucken.Text = "Telefon und Email auf Rechnung andrucken"
        Me.CheckBox_Teldrucken.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(20, 323)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(174, 19)
        Me.Label10.TabIndex = 209
        Me.Label10.Text = "2. Drucker für Bestellzettel:"
        '
        'ComboBox_Drucker1
        '
        Me.ComboBox_Drucker1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Drucker1.FormattingEnabled = True
        Me.ComboBox_Drucker1.Location = New System.Drawing.Point(224, 320)
        Me.ComboBox_Drucker1.Name = "ComboBox_Drucker1"
        Me.ComboBox_Drucker1.Size = New System.Drawing.Size(362, 27)
        Me.ComboBox_Drucker1.TabIndex = 208
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(20, 356)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(174, 19)
        Me.Label11.TabIndex = 211
        Me.Label11.Text = "3. Drucker für Bestellzettel:"
        '
        'ComboBox_Drucker2
        '
        Me.ComboBox_Drucker2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Drucker2.FormattingEnabled = True
        Me.ComboBox_Drucker2.Location = New System.Drawing.Point(224, 353)
        Me.ComboBox_Drucker2.Name = "ComboBox_Drucker2"
        Me.ComboBox_Drucker2.Size = New System.Drawing.Size(362, 27)
        Me.ComboBox_Drucker2.TabIndex = 210
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(401, 440)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(129, 19)
        Me.Label12.TabIndex = 212
        Me.Label12.Text = "Standard-Lieferzeit:"
        '
        'NumericUpDown_Verzoegerung
        '
        Me.NumericUpDown_Verzoegerung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.NumericUpDown_Verzoegerung.Location = New System.Drawing.Point(536, 438)
        Me.NumericUpDown_Verzoegerung.Name = "NumericUpDown_Verzoegerung"
        Me.NumericUpDown_Verzoegerung.Size = New System.Drawing.Size(50, 24)
        Me.NumericUpDown_Verzoegerung.TabIndex = 213
        Me.NumericUpDown_Verzoegerung.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(602, 440)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 19)
        Me.Label13.TabIndex = 214
        Me.Label13.Text = "Minuten"
        '
        'FRM_Lieferservices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(818, 644)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.NumericUpDown_Verzoegerung)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboBox_Drucker2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBox_Drucker1)
        Me.Controls.Add(Me.CheckBox_Teldrucken)
        Me.Controls.Add(Me.PictureBox_Auge)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CheckBox_InterneBelege)
        Me.Controls.Add(Me.Button_Verbindungstest)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Button_MergePortArchivieren)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox_Steuer)
        Me.Controls.Add(Me.CheckBox_Adressenspeichern)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBox_Drucker)
        Me.Controls.Add(Me.CheckBox_BestellzettelAutomatisch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox_Plattform)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox_Card)
        Me.Controls.Add(Me.PictureBox_GruenerHaken)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_APIKey)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_Modulaktivierung)
        Me.Controls.Add(Me.CheckBox_aktivieren)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox_Cash)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Lieferservices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO Lieferservices konfigurieren"
        CType(Me.PictureBox_Auge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_GruenerHaken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Verzoegerung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox_Cash As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents CheckBox_aktivieren As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_Modulaktivierung As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_APIKey As TextBox
    Friend WithEvents PictureBox_GruenerHaken As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox_Card As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBox_Plattform As ComboBox
    Friend WithEvents CheckBox_BestellzettelAutomatisch As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox_Drucker As ComboBox
    Friend WithEvents CheckBox_Adressenspeichern As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ComboBox_Steuer As ComboBox
    Friend WithEvents Button_MergePortArchivieren As Button
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Button_Verbindungstest As Button
    Friend WithEvents CheckBox_InterneBelege As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents PictureBox_Auge As PictureBox
    Friend WithEvents CheckBox_Teldrucken As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ComboBox_Drucker1 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ComboBox_Drucker2 As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents NumericUpDown_Verzoegerung As NumericUpDown
    Friend WithEvents Label13 As Label
End Class
