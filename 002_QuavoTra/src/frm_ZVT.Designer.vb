<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ZVT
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
        Me.TableLayoutPanel_Felder = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 40)
        Me.Label1.Text = "Anbindung des Zahlungsterminals über ZVT (TerminalAnschluss LAN oder COM). Kassedruck 1 = Terminalbeleg auf der Rechnung drucken."
        '
        'TableLayoutPanel_Felder
        '
        Me.TableLayoutPanel_Felder.Location = New System.Drawing.Point(12, 58)
        Me.TableLayoutPanel_Felder.Name = "TableLayoutPanel_Felder"
        Me.TableLayoutPanel_Felder.Size = New System.Drawing.Size(480, 440)
        Me.TableLayoutPanel_Felder.TabIndex = 0
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.ForeColor = System.Drawing.Color.White
        Me.btn_speichern.Location = New System.Drawing.Point(12, 508)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(280, 50)
        Me.btn_speichern.TabIndex = 1
        Me.btn_speichern.Text = "speichern"
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Location = New System.Drawing.Point(302, 508)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(190, 50)
        Me.btn_abbrechen.TabIndex = 2
        Me.btn_abbrechen.Text = "abbrechen"
        '
        'frm_ZVT
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(504, 570)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel_Felder)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_ZVT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZVT Konfiguration"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel_Felder As TableLayoutPanel
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_abbrechen As Button
End Class
