<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Rechnungslayout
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
        Me.ComboBox_Formular = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel_Felder = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Text = New System.Windows.Forms.ComboBox()
        Me.TextBox_Text = New System.Windows.Forms.TextBox()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_schliessen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Formular:"
        '
        'ComboBox_Formular
        '
        Me.ComboBox_Formular.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Formular.Location = New System.Drawing.Point(90, 12)
        Me.ComboBox_Formular.Name = "ComboBox_Formular"
        Me.ComboBox_Formular.Size = New System.Drawing.Size(352, 26)
        Me.ComboBox_Formular.TabIndex = 0
        '
        'TableLayoutPanel_Felder
        '
        Me.TableLayoutPanel_Felder.Location = New System.Drawing.Point(12, 48)
        Me.TableLayoutPanel_Felder.Name = "TableLayoutPanel_Felder"
        Me.TableLayoutPanel_Felder.Size = New System.Drawing.Size(430, 520)
        Me.TableLayoutPanel_Felder.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(460, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Text:"
        '
        'ComboBox_Text
        '
        Me.ComboBox_Text.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Text.Items.AddRange(New Object() {"Kopftext", "Fußtext", "Zimmerbuchungstext", "Bewirtungstext", "Infotext 1", "Infotext 2"})
        Me.ComboBox_Text.Location = New System.Drawing.Point(510, 12)
        Me.ComboBox_Text.Name = "ComboBox_Text"
        Me.ComboBox_Text.Size = New System.Drawing.Size(330, 26)
        Me.ComboBox_Text.TabIndex = 2
        '
        'TextBox_Text
        '
        Me.TextBox_Text.Location = New System.Drawing.Point(460, 48)
        Me.TextBox_Text.Multiline = True
        Me.TextBox_Text.Name = "TextBox_Text"
        Me.TextBox_Text.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Text.Size = New System.Drawing.Size(380, 520)
        Me.TextBox_Text.TabIndex = 3
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.ForeColor = System.Drawing.Color.White
        Me.btn_speichern.Location = New System.Drawing.Point(460, 580)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(200, 50)
        Me.btn_speichern.TabIndex = 4
        Me.btn_speichern.Text = "speichern"
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'btn_schliessen
        '
        Me.btn_schliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schliessen.Location = New System.Drawing.Point(670, 580)
        Me.btn_schliessen.Name = "btn_schliessen"
        Me.btn_schliessen.Size = New System.Drawing.Size(170, 50)
        Me.btn_schliessen.TabIndex = 5
        Me.btn_schliessen.Text = "schließen"
        '
        'frm_Rechnungslayout
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(854, 642)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_Formular)
        Me.Controls.Add(Me.TableLayoutPanel_Felder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_Text)
        Me.Controls.Add(Me.TextBox_Text)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_schliessen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_Rechnungslayout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rechnungslayout"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox_Formular As ComboBox
    Friend WithEvents TableLayoutPanel_Felder As TableLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox_Text As ComboBox
    Friend WithEvents TextBox_Text As TextBox
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_schliessen As Button
End Class
