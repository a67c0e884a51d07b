<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Zahlungsterminal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Zahlungsterminal))
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.Button_del = New System.Windows.Forms.Button()
        Me.Button_komma = New System.Windows.Forms.Button()
        Me.Button_0 = New System.Windows.Forms.Button()
        Me.Button_3 = New System.Windows.Forms.Button()
        Me.Button_2 = New System.Windows.Forms.Button()
        Me.Button_1 = New System.Windows.Forms.Button()
        Me.Button_4 = New System.Windows.Forms.Button()
        Me.Button_9 = New System.Windows.Forms.Button()
        Me.Button_8 = New System.Windows.Forms.Button()
        Me.Button_7 = New System.Windows.Forms.Button()
        Me.Button_6 = New System.Windows.Forms.Button()
        Me.Button_5 = New System.Windows.Forms.Button()
        Me.TextBox_teilbetrag = New System.Windows.Forms.TextBox()
        Me.lbl_Titel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_summen = New System.Windows.Forms.Label()
        Me.btn_teilbetrag = New System.Windows.Forms.Button()
        Me.lbl_temp = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_ok
        '
        Me.btn_ok.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_ok.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ok.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ok.ForeColor = System.Drawing.Color.White
        Me.btn_ok.Location = New System.Drawing.Point(231, 211)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(305, 62)
        Me.btn_ok.TabIndex = 157
        Me.btn_ok.Tag = "3"
        Me.btn_ok.Text = "abbrechen && zurück"
        Me.btn_ok.UseVisualStyleBackColor = False
        '
        'Button_del
        '
        Me.Button_del.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_del.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_del.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_del.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_del.ForeColor = System.Drawing.Color.White
        Me.Button_del.Location = New System.Drawing.Point(16, 107)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(196, 34)
        Me.Button_del.TabIndex = 169
        Me.Button_del.Text = "Barvorwahl Eingabe löschen"
        Me.Button_del.UseVisualStyleBackColor = False
        '
        'Button_komma
        '
        Me.Button_komma.BackColor = System.Drawing.Color.White
        Me.Button_komma.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_komma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_komma.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_komma.Location = New System.Drawing.Point(148, 339)
        Me.Button_komma.Name = "Button_komma"
        Me.Button_komma.Size = New System.Drawing.Size(64, 62)
        Me.Button_komma.TabIndex = 166
        Me.Button_komma.Text = ","
        Me.Button_komma.UseVisualStyleBackColor = False
        '
        'Button_0
        '
        Me.Button_0.BackColor = System.Drawing.Color.White
        Me.Button_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_0.Location = New System.Drawing.Point(16, 339)
        Me.Button_0.Name = "Button_0"
        Me.Button_0.Size = New System.Drawing.Size(130, 62)
        Me.Button_0.TabIndex = 165
        Me.Button_0.Text = "0"
        Me.Button_0.UseVisualStyleBackColor = False
        '
        'Button_3
        '
        Me.Button_3.BackColor = System.Drawing.Color.White
        Me.Button_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_3.Location = New System.Drawing.Point(148, 275)
        Me.Button_3.Name = "Button_3"
        Me.Button_3.Size = New System.Drawing.Size(64, 62)
        Me.Button_3.TabIndex = 164
        Me.Button_3.Text = "3"
        Me.Button_3.UseVisualStyleBackColor = False
        '
        'Button_2
        '
        Me.Button_2.BackColor = System.Drawing.Color.White
        Me.Button_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_2.Location = New System.Drawing.Point(82, 275)
        Me.Button_2.Name = "Button_2"
        Me.Button_2.Size = New System.Drawing.Size(64, 62)
        Me.Button_2.TabIndex = 163
        Me.Button_2.Text = "2"
        Me.Button_2.UseVisualStyleBackColor = False
        '
        'Button_1
        '
        Me.Button_1.BackColor = System.Drawing.Color.White
        Me.Button_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_1.Location = New System.Drawing.Point(16, 275)
        Me.Button_1.Name = "Button_1"
        Me.Button_1.Size = New System.Drawing.Size(64, 62)
        Me.Button_1.TabIndex = 162
        Me.Button_1.Text = "1"
        Me.Button_1.UseVisualStyleBackColor = False
        '
        'Button_4
        '
        Me.Button_4.BackColor = System.Drawing.Color.White
        Me.Button_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_4.Location = New System.Drawing.Point(16, 211)
        Me.Button_4.Name = "Button_4"
        Me.Button_4.Size = New System.Drawing.Size(64, 62)
        Me.Button_4.TabIndex = 161
        Me.Button_4.Text = "4"
        Me.Button_4.UseVisualStyleBackColor = False
        '
        'Button_9
        '
        Me.Button_9.BackColor = System.Drawing.Color.White
        Me.Button_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_9.Location = New System.Drawing.Point(148, 147)
        Me.Button_9.Name = "Button_9"
        Me.Button_9.Size = New System.Drawing.Size(64, 62)
        Me.Button_9.TabIndex = 160
        Me.Button_9.Text = "9"
        Me.Button_9.UseVisualStyleBackColor = False
        '
        'Button_8
        '
        Me.Button_8.BackColor = System.Drawing.Color.White
        Me.Button_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_8.Location = New System.Drawing.Point(82, 147)
        Me.Button_8.Name = "Button_8"
        Me.Button_8.Size = New System.Drawing.Size(64, 62)
        Me.Button_8.TabIndex = 159
        Me.Button_8.Text = "8"
        Me.Button_8.UseVisualStyleBackColor = False
        '
        'Button_7
        '
        Me.Button_7.BackColor = System.Drawing.Color.White
        Me.Button_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_7.Location = New System.Drawing.Point(16, 147)
        Me.Button_7.Name = "Button_7"
        Me.Button_7.Size = New System.Drawing.Size(64, 62)
        Me.Button_7.TabIndex = 158
        Me.Button_7.Text = "7"
        Me.Button_7.UseVisualStyleBackColor = False
        '
        'Button_6
        '
        Me.Button_6.BackColor = System.Drawing.Color.White
        Me.Button_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_6.Location = New System.Drawing.Point(148, 211)
        Me.Button_6.Name = "Button_6"
        Me.Button_6.Size = New System.Drawing.Size(64, 62)
        Me.Button_6.TabIndex = 171
        Me.Button_6.Text = "6"
        Me.Button_6.UseVisualStyleBackColor = False
        '
        'Button_5
        '
        Me.Button_5.BackColor = System.Drawing.Color.White
        Me.Button_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_5.Location = New System.Drawing.Point(82, 211)
        Me.Button_5.Name = "Button_5"
        Me.Button_5.Size = New System.Drawing.Size(64, 62)
        Me.Button_5.TabIndex = 170
        Me.Button_5.Text = "5"
        Me.Button_5.UseVisualStyleBackColor = False
        '
        'TextBox_teilbetrag
        '
        Me.TextBox_teilbetrag.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_teilbetrag.Location = New System.Drawing.Point(120, 68)
        Me.TextBox_teilbetrag.Name = "TextBox_teilbetrag"
        Me.TextBox_teilbetrag.Size = New System.Drawing.Size(92, 34)
        Me.TextBox_teilbetrag.TabIndex = 172
        Me.TextBox_teilbetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Titel
        '
        Me.lbl_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Titel.Location = New System.Drawing.Point(-1, 1)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(553, 60)
        Me.lbl_Titel.TabIndex = 173
        Me.lbl_Titel.Text = "Unbare Zahlung / Teilbetrag bar vorwählen"
        Me.lbl_Titel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(12, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 19)
        Me.Label2.TabIndex = 177
        Me.Label2.Text = "Barvorwahl:"
        '
        'Label_summen
        '
        Me.Label_summen.AutoSize = True
        Me.Label_summen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_summen.Location = New System.Drawing.Point(227, 107)
        Me.Label_summen.Name = "Label_summen"
        Me.Label_summen.Size = New System.Drawing.Size(143, 38)
        Me.Label_summen.TabIndex = 174
        Me.Label_summen.Text = "Gesamtsumme: 22,33" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Teil-Barbetrag: 0,00"
        '
        'btn_teilbetrag
        '
        Me.btn_teilbetrag.BackColor = System.Drawing.Color.White
        Me.btn_teilbetrag.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_teilbetrag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_teilbetrag.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_teilbetrag.Image = My.Resources.Resources.kundenkarte_schwarz
        Me.btn_teilbetrag.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_teilbetrag.Location = New System.Drawing.Point(231, 275)
        Me.btn_teilbetrag.Name = "btn_teilbetrag"
        Me.btn_teilbetrag.Size = New System.Drawing.Size(305, 126)
        Me.btn_teilbetrag.TabIndex = 156
        Me.btn_teilbetrag.Tag = "3"
        Me.btn_teilbetrag.Text = "Bezahlung " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit Terminal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "durchführen"
        Me.btn_teilbetrag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_teilbetrag.UseVisualStyleBackColor = False
        '
        'lbl_temp
        '
        Me.lbl_temp.AutoSize = True
        Me.lbl_temp.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_temp.Location = New System.Drawing.Point(227, 171)
        Me.lbl_temp.Name = "lbl_temp"
        Me.lbl_temp.Size = New System.Drawing.Size(182, 19)
        Me.lbl_temp.TabIndex = 178
        Me.lbl_temp.Text = "Tempfeld (benötigt invisible)"
        Me.lbl_temp.Visible = False
        '
        'frm_Zahlungsterminal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(551, 414)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_temp)
        Me.Controls.Add(Me.Label_summen)
        Me.Controls.Add(Me.lbl_Titel)
        Me.Controls.Add(Me.TextBox_teilbetrag)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button_3)
        Me.Controls.Add(Me.Button_7)
        Me.Controls.Add(Me.Button_0)
        Me.Controls.Add(Me.btn_teilbetrag)
        Me.Controls.Add(Me.Button_2)
        Me.Controls.Add(Me.Button_6)
        Me.Controls.Add(Me.Button_komma)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.Button_1)
        Me.Controls.Add(Me.Button_5)
        Me.Controls.Add(Me.Button_4)
        Me.Controls.Add(Me.Button_8)
        Me.Controls.Add(Me.Button_9)
        Me.Controls.Add(Me.Button_del)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Zahlungsterminal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - unbare Zahlungsart - Barbetrag vorwählen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_ok As Button
    Friend WithEvents btn_teilbetrag As Button
    Friend WithEvents Button_del As Button
    Friend WithEvents Button_komma As Button
    Friend WithEvents Button_0 As Button
    Friend WithEvents Button_3 As Button
    Friend WithEvents Button_2 As Button
    Friend WithEvents Button_1 As Button
    Friend WithEvents Button_4 As Button
    Friend WithEvents Button_9 As Button
    Friend WithEvents Button_8 As Button
    Friend WithEvents Button_7 As Button
    Friend WithEvents Button_6 As Button
    Friend WithEvents Button_5 As Button
    Friend WithEvents TextBox_teilbetrag As TextBox
    Friend WithEvents Label_summen As Label
    Friend WithEvents lbl_Titel As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lbl_temp As Label
End Class
