<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_drucker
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
        Me.ListView_Drucker = New System.Windows.Forms.ListView()
        Me.TextBox_Druckername = New System.Windows.Forms.TextBox()
        Me.btn_hinzufuegen = New System.Windows.Forms.Button()
        Me.btn_entfernen = New System.Windows.Forms.Button()
        Me.TableLayoutPanel_Felder = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_schliessen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListView_Drucker
        '
        Me.ListView_Drucker.FullRowSelect = True
        Me.ListView_Drucker.GridLines = True
        Me.ListView_Drucker.HideSelection = False
        Me.ListView_Drucker.Location = New System.Drawing.Point(12, 12)
        Me.ListView_Drucker.MultiSelect = False
        Me.ListView_Drucker.Name = "ListView_Drucker"
        Me.ListView_Drucker.Size = New System.Drawing.Size(400, 480)
        Me.ListView_Drucker.TabIndex = 0
        Me.ListView_Drucker.View = System.Windows.Forms.View.Details
        '
        'TextBox_Druckername
        '
        Me.TextBox_Druckername.Location = New System.Drawing.Point(12, 502)
        Me.TextBox_Druckername.Name = "TextBox_Druckername"
        Me.TextBox_Druckername.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_Druckername.TabIndex = 1
        '
        'btn_hinzufuegen
        '
        Me.btn_hinzufuegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_hinzufuegen.Location = New System.Drawing.Point(12, 534)
        Me.btn_hinzufuegen.Name = "btn_hinzufuegen"
        Me.btn_hinzufuegen.Size = New System.Drawing.Size(250, 50)
        Me.btn_hinzufuegen.TabIndex = 2
        Me.btn_hinzufuegen.Text = "Drucker hinzufügen"
        '
        'btn_entfernen
        '
        Me.btn_entfernen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_entfernen.Location = New System.Drawing.Point(272, 534)
        Me.btn_entfernen.Name = "btn_entfernen"
        Me.btn_entfernen.Size = New System.Drawing.Size(140, 50)
        Me.btn_entfernen.TabIndex = 3
        Me.btn_entfernen.Text = "entfernen"
        '
        'TableLayoutPanel_Felder
        '
        Me.TableLayoutPanel_Felder.Location = New System.Drawing.Point(424, 12)
        Me.TableLayoutPanel_Felder.Name = "TableLayoutPanel_Felder"
        Me.TableLayoutPanel_Felder.Size = New System.Drawing.Size(480, 514)
        Me.TableLayoutPanel_Felder.TabIndex = 4
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.ForeColor = System.Drawing.Color.White
        Me.btn_speichern.Location = New System.Drawing.Point(424, 534)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(300, 50)
        Me.btn_speichern.TabIndex = 5
        Me.btn_speichern.Text = "Bonlayout speichern"
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'btn_schliessen
        '
        Me.btn_schliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schliessen.Location = New System.Drawing.Point(734, 534)
        Me.btn_schliessen.Name = "btn_schliessen"
        Me.btn_schliessen.Size = New System.Drawing.Size(170, 50)
        Me.btn_schliessen.TabIndex = 6
        Me.btn_schliessen.Text = "schließen"
        '
        'frm_drucker
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(916, 596)
        Me.ControlBox = False
        Me.Controls.Add(Me.ListView_Drucker)
        Me.Controls.Add(Me.TextBox_Druckername)
        Me.Controls.Add(Me.btn_hinzufuegen)
        Me.Controls.Add(Me.btn_entfernen)
        Me.Controls.Add(Me.TableLayoutPanel_Felder)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_schliessen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_drucker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Druckersetup und internes Bonlayout"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListView_Drucker As ListView
    Friend WithEvents TextBox_Druckername As TextBox
    Friend WithEvents btn_hinzufuegen As Button
    Friend WithEvents btn_entfernen As Button
    Friend WithEvents TableLayoutPanel_Felder As TableLayoutPanel
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_schliessen As Button
End Class
