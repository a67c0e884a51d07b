<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GastroOnlineshop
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
        Me.TableLayoutPanel_Felder = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.btn_Webseite = New System.Windows.Forms.Button()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Text = "Gastro Online Shop (inkl. Webseite)"
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(14, 50)
        Me.Label1.Size = New System.Drawing.Size(560, 40)
        Me.Label1.Text = "Die Shop-Artikel, ihre Reihung (Shopreihung), Shop-Texte und Fotos pflegen Sie im Artikelstamm unter ""Gastro Online Shop""."
        Me.Label1.Name = "Label1"
        '
        'TableLayoutPanel_Felder
        '
        Me.TableLayoutPanel_Felder.AutoScroll = True
        Me.TableLayoutPanel_Felder.Location = New System.Drawing.Point(14, 95)
        Me.TableLayoutPanel_Felder.Size = New System.Drawing.Size(560, 470)
        Me.TableLayoutPanel_Felder.TabIndex = 0
        Me.TableLayoutPanel_Felder.Name = "TableLayoutPanel_Felder"
        '
        'Label_Status
        '
        Me.Label_Status.AutoSize = True
        Me.Label_Status.Location = New System.Drawing.Point(14, 575)
        Me.Label_Status.Text = ""
        Me.Label_Status.Name = "Label_Status"
        '
        'btn_Webseite
        '
        Me.btn_Webseite.BackColor = System.Drawing.Color.White
        Me.btn_Webseite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Webseite.Location = New System.Drawing.Point(14, 600)
        Me.btn_Webseite.Size = New System.Drawing.Size(180, 35)
        Me.btn_Webseite.TabIndex = 1
        Me.btn_Webseite.Text = "Webseite erstellen"
        Me.btn_Webseite.UseVisualStyleBackColor = False
        Me.btn_Webseite.Name = "btn_Webseite"
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Location = New System.Drawing.Point(204, 600)
        Me.btn_speichern.Size = New System.Drawing.Size(180, 35)
        Me.btn_speichern.TabIndex = 2
        Me.btn_speichern.Text = "speichern"
        Me.btn_speichern.UseVisualStyleBackColor = False
        Me.btn_speichern.Name = "btn_speichern"
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Location = New System.Drawing.Point(394, 600)
        Me.btn_schließen.Size = New System.Drawing.Size(180, 35)
        Me.btn_schließen.TabIndex = 3
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        Me.btn_schließen.Name = "btn_schließen"
        '
        'frm_GastroOnlineshop
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(590, 650)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel_Felder)
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.btn_Webseite)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_schließen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gastro Online Shop"
        Me.Name = "frm_GastroOnlineshop"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel_Felder As TableLayoutPanel
    Friend WithEvents Label_Status As Label
    Friend WithEvents btn_Webseite As Button
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_schließen As Button
End Class
