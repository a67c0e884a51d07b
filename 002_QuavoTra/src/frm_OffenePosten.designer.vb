<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_OffenePosten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_OffenePosten))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.btn_Listenexport = New System.Windows.Forms.Button()
        Me.listview_OffeneRechnungen = New System.Windows.Forms.ListView()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RichTextBox_memo = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_bezahltmarkieren = New System.Windows.Forms.Button()
        Me.CheckBox_bereitsbezahlteanzeigen = New System.Windows.Forms.CheckBox()
        Me.RichTextBox_memobearbeitbar = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Gast = New System.Windows.Forms.Label()
        Me.Label_Zahlart = New System.Windows.Forms.Label()
        Me.Label_Rechnungsnummer = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(675, 663)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(316, 35)
        Me.btn_schließen.TabIndex = 11
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'btn_Listenexport
        '
        Me.btn_Listenexport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Listenexport.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Listenexport.Location = New System.Drawing.Point(347, 663)
        Me.btn_Listenexport.Name = "btn_Listenexport"
        Me.btn_Listenexport.Size = New System.Drawing.Size(304, 35)
        Me.btn_Listenexport.TabIndex = 119
        Me.btn_Listenexport.Text = "OP-Liste nach CSV exportieren"
        Me.btn_Listenexport.UseVisualStyleBackColor = True
        '
        'listview_OffeneRechnungen
        '
        Me.listview_OffeneRechnungen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.listview_OffeneRechnungen.FullRowSelect = True
        Me.listview_OffeneRechnungen.GridLines = True
        Me.listview_OffeneRechnungen.HideSelection = False
        Me.listview_OffeneRechnungen.Location = New System.Drawing.Point(17, 113)
        Me.listview_OffeneRechnungen.Name = "listview_OffeneRechnungen"
        Me.listview_OffeneRechnungen.Size = New System.Drawing.Size(634, 530)
        Me.listview_OffeneRechnungen.TabIndex = 98
        Me.listview_OffeneRechnungen.UseCompatibleStateImageBehavior = False
        Me.listview_OffeneRechnungen.View = System.Windows.Forms.View.Details
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Datenbank.FormattingEnabled = True
        Me.ComboBox_Datenbank.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(108, 60)
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(221, 27)
        Me.ComboBox_Datenbank.TabIndex = 99
        Me.ComboBox_Datenbank.Text = "Umsaetze.bfp"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(13, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 19)
        Me.Label13.TabIndex = 100
        Me.Label13.Text = "Datenbank:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(671, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 19)
        Me.Label7.TabIndex = 105
        Me.Label7.Text = "Zahlart:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(671, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 19)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "Rechnung:"
        '
        'RichTextBox_memo
        '
        Me.RichTextBox_memo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox_memo.DetectUrls = False
        Me.RichTextBox_memo.Enabled = False
        Me.RichTextBox_memo.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RichTextBox_memo.Location = New System.Drawing.Point(675, 354)
        Me.RichTextBox_memo.Name = "RichTextBox_memo"
        Me.RichTextBox_memo.Size = New System.Drawing.Size(316, 100)
        Me.RichTextBox_memo.TabIndex = 107
        Me.RichTextBox_memo.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(671, 326)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 19)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = "Dem Auftrag zugeordnete Zusatzinformationen:"
        '
        'btn_bezahltmarkieren
        '
        Me.btn_bezahltmarkieren.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_bezahltmarkieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_bezahltmarkieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_bezahltmarkieren.ForeColor = System.Drawing.Color.White
        Me.btn_bezahltmarkieren.Location = New System.Drawing.Point(17, 663)
        Me.btn_bezahltmarkieren.Name = "btn_bezahltmarkieren"
        Me.btn_bezahltmarkieren.Size = New System.Drawing.Size(316, 35)
        Me.btn_bezahltmarkieren.TabIndex = 109
        Me.btn_bezahltmarkieren.Text = "Speichern und Zahlstatus setzen"
        Me.btn_bezahltmarkieren.UseVisualStyleBackColor = False
        '
        'CheckBox_bereitsbezahlteanzeigen
        '
        Me.CheckBox_bereitsbezahlteanzeigen.AutoSize = True
        Me.CheckBox_bereitsbezahlteanzeigen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_bereitsbezahlteanzeigen.Location = New System.Drawing.Point(347, 63)
        Me.CheckBox_bereitsbezahlteanzeigen.Name = "CheckBox_bereitsbezahlteanzeigen"
        Me.CheckBox_bereitsbezahlteanzeigen.Size = New System.Drawing.Size(218, 23)
        Me.CheckBox_bereitsbezahlteanzeigen.TabIndex = 110
        Me.CheckBox_bereitsbezahlteanzeigen.Text = "bezahlte Rechnungen anzeigen"
        Me.CheckBox_bereitsbezahlteanzeigen.UseVisualStyleBackColor = True
        '
        'RichTextBox_memobearbeitbar
        '
        Me.RichTextBox_memobearbeitbar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox_memobearbeitbar.DetectUrls = False
        Me.RichTextBox_memobearbeitbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RichTextBox_memobearbeitbar.Location = New System.Drawing.Point(675, 492)
        Me.RichTextBox_memobearbeitbar.Name = "RichTextBox_memobearbeitbar"
        Me.RichTextBox_memobearbeitbar.Size = New System.Drawing.Size(316, 100)
        Me.RichTextBox_memobearbeitbar.TabIndex = 111
        Me.RichTextBox_memobearbeitbar.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(671, 470)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(207, 19)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "Änderbare Zusatzinformationen:"
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.Location = New System.Drawing.Point(675, 608)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(316, 35)
        Me.btn_speichern.TabIndex = 113
        Me.btn_speichern.Text = "Zusatzinformationen speichern"
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 28)
        Me.Label1.TabIndex = 188
        Me.Label1.Text = "Noch offene Posten"
        '
        'Label_Gast
        '
        Me.Label_Gast.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Gast.ForeColor = System.Drawing.Color.Green
        Me.Label_Gast.Location = New System.Drawing.Point(671, 187)
        Me.Label_Gast.Name = "Label_Gast"
        Me.Label_Gast.Size = New System.Drawing.Size(320, 133)
        Me.Label_Gast.TabIndex = 189
        Me.Label_Gast.Text = "Kundendaten"
        '
        'Label_Zahlart
        '
        Me.Label_Zahlart.AutoSize = True
        Me.Label_Zahlart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Zahlart.Location = New System.Drawing.Point(764, 121)
        Me.Label_Zahlart.Name = "Label_Zahlart"
        Me.Label_Zahlart.Size = New System.Drawing.Size(60, 19)
        Me.Label_Zahlart.TabIndex = 190
        Me.Label_Zahlart.Text = "Zahlart:"
        '
        'Label_Rechnungsnummer
        '
        Me.Label_Rechnungsnummer.AutoSize = True
        Me.Label_Rechnungsnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Rechnungsnummer.Location = New System.Drawing.Point(764, 149)
        Me.Label_Rechnungsnummer.Name = "Label_Rechnungsnummer"
        Me.Label_Rechnungsnummer.Size = New System.Drawing.Size(136, 19)
        Me.Label_Rechnungsnummer.TabIndex = 191
        Me.Label_Rechnungsnummer.Text = "Rechnungsnummer"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(753, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 187
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_OffenePosten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 721)
        Me.Controls.Add(Me.Label_Rechnungsnummer)
        Me.Controls.Add(Me.Label_Zahlart)
        Me.Controls.Add(Me.Label_Gast)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.btn_Listenexport)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.RichTextBox_memobearbeitbar)
        Me.Controls.Add(Me.RichTextBox_memo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CheckBox_bereitsbezahlteanzeigen)
        Me.Controls.Add(Me.btn_bezahltmarkieren)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.listview_OffeneRechnungen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_OffenePosten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Offene Posten verwalten"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_schließen As System.Windows.Forms.Button
    Friend WithEvents listview_OffeneRechnungen As System.Windows.Forms.ListView
    Friend WithEvents ComboBox_Datenbank As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_memo As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_bezahltmarkieren As System.Windows.Forms.Button
    Friend WithEvents CheckBox_bereitsbezahlteanzeigen As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox_memobearbeitbar As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btn_speichern As System.Windows.Forms.Button
    Friend WithEvents btn_Listenexport As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label_Gast As Label
    Friend WithEvents Label_Zahlart As Label
    Friend WithEvents Label_Rechnungsnummer As Label
End Class
