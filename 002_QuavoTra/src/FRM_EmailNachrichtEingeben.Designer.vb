<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_EmailNachrichtEingeben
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_EmailNachrichtEingeben))
        Me.Button_Senden = New System.Windows.Forms.Button()
        Me.TextBox_Empfaenger = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBox_Betreff = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Nachricht = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Button_abbrechen = New System.Windows.Forms.Button()
        Me.btn_Bildschirmtastatur = New System.Windows.Forms.Button()
        Me.CheckBox_CC = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BCC = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Senden
        '
        Me.Button_Senden.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_Senden.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button_Senden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Senden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Senden.ForeColor = System.Drawing.Color.White
        Me.Button_Senden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Senden.Location = New System.Drawing.Point(302, 296)
        Me.Button_Senden.Name = "Button_Senden"
        Me.Button_Senden.Size = New System.Drawing.Size(260, 29)
        Me.Button_Senden.TabIndex = 478
        Me.Button_Senden.Text = "Email versenden"
        Me.Button_Senden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Senden.UseVisualStyleBackColor = False
        '
        'TextBox_Empfaenger
        '
        Me.TextBox_Empfaenger.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Empfaenger.Location = New System.Drawing.Point(113, 52)
        Me.TextBox_Empfaenger.MaxLength = 255
        Me.TextBox_Empfaenger.Name = "TextBox_Empfaenger"
        Me.TextBox_Empfaenger.Size = New System.Drawing.Size(449, 24)
        Me.TextBox_Empfaenger.TabIndex = 480
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label55.Location = New System.Drawing.Point(12, 55)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(79, 19)
        Me.Label55.TabIndex = 479
        Me.Label55.Text = "Empfänger:"
        '
        'TextBox_Betreff
        '
        Me.TextBox_Betreff.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Betreff.Location = New System.Drawing.Point(113, 112)
        Me.TextBox_Betreff.MaxLength = 255
        Me.TextBox_Betreff.Name = "TextBox_Betreff"
        Me.TextBox_Betreff.Size = New System.Drawing.Size(449, 24)
        Me.TextBox_Betreff.TabIndex = 482
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(12, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 19)
        Me.Label1.TabIndex = 481
        Me.Label1.Text = "Betreff:"
        '
        'TextBox_Nachricht
        '
        Me.TextBox_Nachricht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Nachricht.Location = New System.Drawing.Point(113, 142)
        Me.TextBox_Nachricht.MaxLength = 255
        Me.TextBox_Nachricht.Multiline = True
        Me.TextBox_Nachricht.Name = "TextBox_Nachricht"
        Me.TextBox_Nachricht.Size = New System.Drawing.Size(449, 148)
        Me.TextBox_Nachricht.TabIndex = 484
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(12, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 19)
        Me.Label2.TabIndex = 483
        Me.Label2.Text = "Nachricht:"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.QuavoTra.My.Resources.Resources.icon_mail_weisserhintergrund
        Me.PictureBox3.Location = New System.Drawing.Point(12, 17)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 486
        Me.PictureBox3.TabStop = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(35, 11)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(316, 28)
        Me.Label52.TabIndex = 485
        Me.Label52.Text = "Email Versand der Rechnung"
        '
        'Button_abbrechen
        '
        Me.Button_abbrechen.BackColor = System.Drawing.Color.White
        Me.Button_abbrechen.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_abbrechen.ForeColor = System.Drawing.Color.Black
        Me.Button_abbrechen.Image = Global.QuavoTra.My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.Button_abbrechen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_abbrechen.Location = New System.Drawing.Point(113, 296)
        Me.Button_abbrechen.Name = "Button_abbrechen"
        Me.Button_abbrechen.Size = New System.Drawing.Size(183, 29)
        Me.Button_abbrechen.TabIndex = 487
        Me.Button_abbrechen.Text = " doch drucken"
        Me.Button_abbrechen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_abbrechen.UseVisualStyleBackColor = False
        '
        'btn_Bildschirmtastatur
        '
        Me.btn_Bildschirmtastatur.BackColor = System.Drawing.Color.White
        Me.btn_Bildschirmtastatur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bildschirmtastatur.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Bildschirmtastatur.Image = Global.QuavoTra.My.Resources.Resources.Tastatur_schwarz
        Me.btn_Bildschirmtastatur.Location = New System.Drawing.Point(12, 217)
        Me.btn_Bildschirmtastatur.Name = "btn_Bildschirmtastatur"
        Me.btn_Bildschirmtastatur.Size = New System.Drawing.Size(94, 73)
        Me.btn_Bildschirmtastatur.TabIndex = 488
        Me.btn_Bildschirmtastatur.TabStop = False
        Me.btn_Bildschirmtastatur.UseVisualStyleBackColor = False
        '
        'CheckBox_CC
        '
        Me.CheckBox_CC.AutoSize = True
        Me.CheckBox_CC.Enabled = False
        Me.CheckBox_CC.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_CC.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_CC.Location = New System.Drawing.Point(113, 82)
        Me.CheckBox_CC.Name = "CheckBox_CC"
        Me.CheckBox_CC.Size = New System.Drawing.Size(180, 23)
        Me.CheckBox_CC.TabIndex = 489
        Me.CheckBox_CC.Text = "CC Empfänger aktivieren"
        Me.CheckBox_CC.UseVisualStyleBackColor = True
        '
        'CheckBox_BCC
        '
        Me.CheckBox_BCC.AutoSize = True
        Me.CheckBox_BCC.Enabled = False
        Me.CheckBox_BCC.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_BCC.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_BCC.Location = New System.Drawing.Point(374, 82)
        Me.CheckBox_BCC.Name = "CheckBox_BCC"
        Me.CheckBox_BCC.Size = New System.Drawing.Size(188, 23)
        Me.CheckBox_BCC.TabIndex = 490
        Me.CheckBox_BCC.Text = "BCC Empfänger aktivieren"
        Me.CheckBox_BCC.UseVisualStyleBackColor = True
        '
        'FRM_EmailNachrichtEingeben
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(579, 349)
        Me.Controls.Add(Me.CheckBox_BCC)
        Me.Controls.Add(Me.CheckBox_CC)
        Me.Controls.Add(Me.btn_Bildschirmtastatur)
        Me.Controls.Add(Me.Button_abbrechen)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.TextBox_Nachricht)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Betreff)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Senden)
        Me.Controls.Add(Me.TextBox_Empfaenger)
        Me.Controls.Add(Me.Label55)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_EmailNachrichtEingeben"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Email Versand"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button_Senden As System.Windows.Forms.Button
    Friend WithEvents TextBox_Empfaenger As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Betreff As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Nachricht As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Button_abbrechen As System.Windows.Forms.Button
    Friend WithEvents btn_Bildschirmtastatur As Button
    Friend WithEvents CheckBox_CC As CheckBox
    Friend WithEvents CheckBox_BCC As CheckBox
End Class
