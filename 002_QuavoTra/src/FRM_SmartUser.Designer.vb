<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SmartUser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SmartUser))
        Me.Label3 = New System.Windows.Forms.Label
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox
        Me.BTN_Speichern = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox_SmartName = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboBox_SmartBenutzer = New System.Windows.Forms.ComboBox
        Me.ComboBox_SmartRechte = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox_SmartAnzeige = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button_Verlassen = New System.Windows.Forms.Button
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(295, 28)
        Me.Label3.TabIndex = 193
        Me.Label3.Text = "Benutzer für Smart Mobile"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(328, 19)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 192
        Me.pic_bonitflexX.TabStop = False
        '
        'BTN_Speichern
        '
        Me.BTN_Speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_Speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.BTN_Speichern.Location = New System.Drawing.Point(417, 130)
        Me.BTN_Speichern.Name = "BTN_Speichern"
        Me.BTN_Speichern.Size = New System.Drawing.Size(149, 35)
        Me.BTN_Speichern.TabIndex = 187
        Me.BTN_Speichern.Text = "speichern"
        Me.BTN_Speichern.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label18.Location = New System.Drawing.Point(18, 116)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 19)
        Me.Label18.TabIndex = 190
        Me.Label18.Text = "Name:"
        '
        'TextBox_SmartName
        '
        Me.TextBox_SmartName.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_SmartName.Location = New System.Drawing.Point(124, 113)
        Me.TextBox_SmartName.MaxLength = 32000
        Me.TextBox_SmartName.Name = "TextBox_SmartName"
        Me.TextBox_SmartName.Size = New System.Drawing.Size(236, 24)
        Me.TextBox_SmartName.TabIndex = 189
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(18, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 19)
        Me.Label13.TabIndex = 195
        Me.Label13.Text = "Benutzer:"
        '
        'ComboBox_SmartBenutzer
        '
        Me.ComboBox_SmartBenutzer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_SmartBenutzer.FormattingEnabled = True
        Me.ComboBox_SmartBenutzer.Location = New System.Drawing.Point(124, 80)
        Me.ComboBox_SmartBenutzer.Name = "ComboBox_SmartBenutzer"
        Me.ComboBox_SmartBenutzer.Size = New System.Drawing.Size(236, 27)
        Me.ComboBox_SmartBenutzer.TabIndex = 194
        '
        'ComboBox_SmartRechte
        '
        Me.ComboBox_SmartRechte.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_SmartRechte.FormattingEnabled = True
        Me.ComboBox_SmartRechte.Items.AddRange(New Object() {"Mitarbeiter", "Mitarbeiter Storno", "Assistent", "Administrator"})
        Me.ComboBox_SmartRechte.Location = New System.Drawing.Point(124, 143)
        Me.ComboBox_SmartRechte.Name = "ComboBox_SmartRechte"
        Me.ComboBox_SmartRechte.Size = New System.Drawing.Size(236, 27)
        Me.ComboBox_SmartRechte.TabIndex = 196
        Me.ComboBox_SmartRechte.Text = "Administrator"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(18, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 19)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "Rechte:"
        '
        'ComboBox_SmartAnzeige
        '
        Me.ComboBox_SmartAnzeige.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_SmartAnzeige.FormattingEnabled = True
        Me.ComboBox_SmartAnzeige.Items.AddRange(New Object() {"Smartphone", "Tablet klein", "Tablet groß", "Smart Mobile M", "Smart Mobile V"})
        Me.ComboBox_SmartAnzeige.Location = New System.Drawing.Point(124, 176)
        Me.ComboBox_SmartAnzeige.Name = "ComboBox_SmartAnzeige"
        Me.ComboBox_SmartAnzeige.Size = New System.Drawing.Size(236, 27)
        Me.ComboBox_SmartAnzeige.TabIndex = 198
        Me.ComboBox_SmartAnzeige.Text = "Smartphone"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(18, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 19)
        Me.Label2.TabIndex = 199
        Me.Label2.Text = "Anzeigegerät:"
        '
        'Button_Verlassen
        '
        Me.Button_Verlassen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Verlassen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Verlassen.Location = New System.Drawing.Point(417, 171)
        Me.Button_Verlassen.Name = "Button_Verlassen"
        Me.Button_Verlassen.Size = New System.Drawing.Size(149, 35)
        Me.Button_Verlassen.TabIndex = 200
        Me.Button_Verlassen.Text = "verlassen"
        Me.Button_Verlassen.UseVisualStyleBackColor = True
        '
        'FRM_SmartUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(578, 227)
        Me.Controls.Add(Me.Button_Verlassen)
        Me.Controls.Add(Me.ComboBox_SmartAnzeige)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_SmartRechte)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_SmartBenutzer)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.BTN_Speichern)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox_SmartName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_SmartUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Smart User Konfiguration"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pic_bonitflexX As System.Windows.Forms.PictureBox
    Friend WithEvents BTN_Speichern As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SmartName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_SmartBenutzer As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_SmartRechte As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_SmartAnzeige As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_Verlassen As System.Windows.Forms.Button
End Class
