<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_gast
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
        Me.TextBox_Suche = New System.Windows.Forms.TextBox()
        Me.ListView_Kunden = New System.Windows.Forms.ListView()
        Me.TableLayoutPanel_Felder = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_neu = New System.Windows.Forms.Button()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_uebernehmen = New System.Windows.Forms.Button()
        Me.btn_schliessen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Suche:"
        '
        'TextBox_Suche
        '
        Me.TextBox_Suche.Location = New System.Drawing.Point(80, 12)
        Me.TextBox_Suche.Name = "TextBox_Suche"
        Me.TextBox_Suche.Size = New System.Drawing.Size(430, 24)
        Me.TextBox_Suche.TabIndex = 0
        '
        'ListView_Kunden
        '
        Me.ListView_Kunden.FullRowSelect = True
        Me.ListView_Kunden.GridLines = True
        Me.ListView_Kunden.HideSelection = False
        Me.ListView_Kunden.Location = New System.Drawing.Point(12, 44)
        Me.ListView_Kunden.MultiSelect = False
        Me.ListView_Kunden.Name = "ListView_Kunden"
        Me.ListView_Kunden.Size = New System.Drawing.Size(498, 560)
        Me.ListView_Kunden.TabIndex = 1
        Me.ListView_Kunden.View = System.Windows.Forms.View.Details
        '
        'TableLayoutPanel_Felder
        '
        Me.TableLayoutPanel_Felder.Location = New System.Drawing.Point(522, 12)
        Me.TableLayoutPanel_Felder.Name = "TableLayoutPanel_Felder"
        Me.TableLayoutPanel_Felder.Size = New System.Drawing.Size(460, 592)
        Me.TableLayoutPanel_Felder.TabIndex = 2
        '
        'btn_neu
        '
        Me.btn_neu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_neu.Location = New System.Drawing.Point(12, 616)
        Me.btn_neu.Name = "btn_neu"
        Me.btn_neu.Size = New System.Drawing.Size(180, 56)
        Me.btn_neu.TabIndex = 3
        Me.btn_neu.Text = "neuer Kunde"
        '
        'btn_speichern
        '
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Location = New System.Drawing.Point(202, 616)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(180, 56)
        Me.btn_speichern.TabIndex = 4
        Me.btn_speichern.Text = "speichern"
        '
        'btn_loeschen
        '
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Location = New System.Drawing.Point(392, 616)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(180, 56)
        Me.btn_loeschen.TabIndex = 5
        Me.btn_loeschen.Text = "löschen"
        '
        'btn_uebernehmen
        '
        Me.btn_uebernehmen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_uebernehmen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_uebernehmen.ForeColor = System.Drawing.Color.White
        Me.btn_uebernehmen.Location = New System.Drawing.Point(582, 616)
        Me.btn_uebernehmen.Name = "btn_uebernehmen"
        Me.btn_uebernehmen.Size = New System.Drawing.Size(220, 56)
        Me.btn_uebernehmen.TabIndex = 6
        Me.btn_uebernehmen.Text = "Kunde übernehmen"
        Me.btn_uebernehmen.UseVisualStyleBackColor = False
        '
        'btn_schliessen
        '
        Me.btn_schliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schliessen.Location = New System.Drawing.Point(812, 616)
        Me.btn_schliessen.Name = "btn_schliessen"
        Me.btn_schliessen.Size = New System.Drawing.Size(170, 56)
        Me.btn_schliessen.TabIndex = 7
        Me.btn_schliessen.Text = "schließen"
        '
        'frm_gast
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(994, 684)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_Suche)
        Me.Controls.Add(Me.ListView_Kunden)
        Me.Controls.Add(Me.TableLayoutPanel_Felder)
        Me.Controls.Add(Me.btn_neu)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.btn_uebernehmen)
        Me.Controls.Add(Me.btn_schliessen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_gast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kundenverwaltung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_Suche As TextBox
    Friend WithEvents ListView_Kunden As ListView
    Friend WithEvents TableLayoutPanel_Felder As TableLayoutPanel
    Friend WithEvents btn_neu As Button
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_loeschen As Button
    Friend WithEvents btn_uebernehmen As Button
    Friend WithEvents btn_schliessen As Button
End Class
