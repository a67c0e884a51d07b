<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FRM_zahlenmitcode
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_zahlenmitcode))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBox_Verwendungszweck = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Empfaenger = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_IBAN = New System.Windows.Forms.TextBox()
        Me.TextBox_BIC = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_testqrcode = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(8, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(647, 45)
        Me.Label5.TabIndex = 148
        Me.Label5.Text = "Wählen Sie in den Zahlungsarten bei Zahlungsterminal ""Zahlen mit Code (QR-Code)"" " &
    "um diese Funktion auf der Rechnung der entsprechenden Zahlart zu aktivieren."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(542, 247)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 19)
        Me.Label1.TabIndex = 147
        Me.Label1.Text = "Zahlen mit Code"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(537, 134)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 120)
        Me.Panel1.TabIndex = 146
        '
        'ComboBox_Verwendungszweck
        '
        Me.ComboBox_Verwendungszweck.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Verwendungszweck.FormattingEnabled = True
        Me.ComboBox_Verwendungszweck.Items.AddRange(New Object() {"1 - [Rechnungsnummer]", "2 - Rechnung [Rechnungsnummer]", "3 - Rechnung [Rechnungsnummer] [Datum]"})
        Me.ComboBox_Verwendungszweck.Location = New System.Drawing.Point(166, 193)
        Me.ComboBox_Verwendungszweck.Name = "ComboBox_Verwendungszweck"
        Me.ComboBox_Verwendungszweck.Size = New System.Drawing.Size(360, 27)
        Me.ComboBox_Verwendungszweck.TabIndex = 144
        Me.ComboBox_Verwendungszweck.Text = "2 - Rechnungsnummer mit Prefix (Rechnung xxxxxx)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(12, 189)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 19)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = "Verwendungszweck:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(12, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 19)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "Zahlungsempfänger:"
        '
        'TextBox_Empfaenger
        '
        Me.TextBox_Empfaenger.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Empfaenger.Location = New System.Drawing.Point(166, 163)
        Me.TextBox_Empfaenger.MaxLength = 70
        Me.TextBox_Empfaenger.Name = "TextBox_Empfaenger"
        Me.TextBox_Empfaenger.Size = New System.Drawing.Size(360, 24)
        Me.TextBox_Empfaenger.TabIndex = 141
        Me.TextBox_Empfaenger.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(12, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 19)
        Me.Label3.TabIndex = 139
        Me.Label3.Text = "IBAN / BIC:"
        '
        'TextBox_IBAN
        '
        Me.TextBox_IBAN.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_IBAN.Location = New System.Drawing.Point(166, 134)
        Me.TextBox_IBAN.MaxLength = 34
        Me.TextBox_IBAN.Name = "TextBox_IBAN"
        Me.TextBox_IBAN.Size = New System.Drawing.Size(198, 24)
        Me.TextBox_IBAN.TabIndex = 138
        Me.TextBox_IBAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_BIC
        '
        Me.TextBox_BIC.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_BIC.Location = New System.Drawing.Point(370, 134)
        Me.TextBox_BIC.MaxLength = 11
        Me.TextBox_BIC.Name = "TextBox_BIC"
        Me.TextBox_BIC.Size = New System.Drawing.Size(156, 24)
        Me.TextBox_BIC.TabIndex = 140
        Me.TextBox_BIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(9, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 132
        Me.PictureBox2.TabStop = False
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(166, 226)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(187, 35)
        Me.btn_schließen.TabIndex = 149
        Me.btn_schließen.Text = "speichern && verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 186
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_testqrcode
        '
        Me.btn_testqrcode.BackColor = System.Drawing.Color.White
        Me.btn_testqrcode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_testqrcode.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_testqrcode.Image = My.Resources.Resources.aktualisieren
        Me.btn_testqrcode.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_testqrcode.Location = New System.Drawing.Point(359, 226)
        Me.btn_testqrcode.Name = "btn_testqrcode"
        Me.btn_testqrcode.Size = New System.Drawing.Size(167, 35)
        Me.btn_testqrcode.TabIndex = 187
        Me.btn_testqrcode.Text = " Testcode erstellen"
        Me.btn_testqrcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_testqrcode.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(330, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(327, 28)
        Me.Label9.TabIndex = 189
        Me.Label9.Text = "Bezahlen mit Code / Girocode"
        '
        'FRM_zahlenmitcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(681, 287)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btn_testqrcode)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboBox_Verwendungszweck)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Empfaenger)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_IBAN)
        Me.Controls.Add(Me.TextBox_BIC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_zahlenmitcode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Zahlen mit Code / Girocode"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ComboBox_Verwendungszweck As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_Empfaenger As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox_IBAN As TextBox
    Friend WithEvents TextBox_BIC As TextBox
    Friend WithEvents btn_schließen As Button
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents btn_testqrcode As Button
    Friend WithEvents Label9 As Label
End Class
