<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_BenutzerSetup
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
        Me.ListView_Benutzer = New System.Windows.Forms.ListView()
        Me.TableLayoutPanel_Felder = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox_Fingerprint = New System.Windows.Forms.GroupBox()
        Me.picture_Fingerprint1 = New System.Windows.Forms.PictureBox()
        Me.btn_Einlernen1 = New System.Windows.Forms.Button()
        Me.picture_Fingerprint2 = New System.Windows.Forms.PictureBox()
        Me.btn_Einlernen2 = New System.Windows.Forms.Button()
        Me.picture_Fingerprint3 = New System.Windows.Forms.PictureBox()
        Me.btn_Einlernen3 = New System.Windows.Forms.Button()
        Me.lbl_FingerDreiMalAuflegen = New System.Windows.Forms.Label()
        Me.GroupBox_Kellnerschloss = New System.Windows.Forms.GroupBox()
        Me.ComboBox_ComPort = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Baudrate = New System.Windows.Forms.ComboBox()
        Me.btn_aktivierenUndTest = New System.Windows.Forms.Button()
        Me.lbl_Schluessel = New System.Windows.Forms.Label()
        Me.btn_neu = New System.Windows.Forms.Button()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_schliessen = New System.Windows.Forms.Button()
        CType(Me.picture_Fingerprint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture_Fingerprint2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture_Fingerprint3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Fingerprint.SuspendLayout()
        Me.GroupBox_Kellnerschloss.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView_Benutzer
        '
        Me.ListView_Benutzer.FullRowSelect = True
        Me.ListView_Benutzer.GridLines = True
        Me.ListView_Benutzer.HideSelection = False
        Me.ListView_Benutzer.MultiSelect = False
        Me.ListView_Benutzer.View = System.Windows.Forms.View.Details
        Me.ListView_Benutzer.Location = New System.Drawing.Point(12, 12)
        Me.ListView_Benutzer.Name = "ListView_Benutzer"
        Me.ListView_Benutzer.Size = New System.Drawing.Size(360, 560)
        Me.ListView_Benutzer.TabIndex = 0
        '
        'TableLayoutPanel_Felder
        '
        Me.TableLayoutPanel_Felder.Location = New System.Drawing.Point(384, 12)
        Me.TableLayoutPanel_Felder.Name = "TableLayoutPanel_Felder"
        Me.TableLayoutPanel_Felder.Size = New System.Drawing.Size(420, 560)
        Me.TableLayoutPanel_Felder.TabIndex = 1
        '
        'GroupBox_Fingerprint
        '
        Me.GroupBox_Fingerprint.Controls.Add(Me.picture_Fingerprint1)
        Me.GroupBox_Fingerprint.Controls.Add(Me.btn_Einlernen1)
        Me.GroupBox_Fingerprint.Controls.Add(Me.picture_Fingerprint2)
        Me.GroupBox_Fingerprint.Controls.Add(Me.btn_Einlernen2)
        Me.GroupBox_Fingerprint.Controls.Add(Me.picture_Fingerprint3)
        Me.GroupBox_Fingerprint.Controls.Add(Me.btn_Einlernen3)
        Me.GroupBox_Fingerprint.Controls.Add(Me.lbl_FingerDreiMalAuflegen)
        Me.GroupBox_Fingerprint.Location = New System.Drawing.Point(816, 12)
        Me.GroupBox_Fingerprint.Name = "GroupBox_Fingerprint"
        Me.GroupBox_Fingerprint.Size = New System.Drawing.Size(190, 310)
        Me.GroupBox_Fingerprint.Text = "Fingerprint"
        '
        'picture_Fingerprint1
        '
        Me.picture_Fingerprint1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picture_Fingerprint1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picture_Fingerprint1.Location = New System.Drawing.Point(10, 24)
        Me.picture_Fingerprint1.Name = "picture_Fingerprint1"
        Me.picture_Fingerprint1.Size = New System.Drawing.Size(60, 72)
        '
        'btn_Einlernen1
        '
        Me.btn_Einlernen1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Einlernen1.Location = New System.Drawing.Point(80, 42)
        Me.btn_Einlernen1.Name = "btn_Einlernen1"
        Me.btn_Einlernen1.Size = New System.Drawing.Size(100, 36)
        Me.btn_Einlernen1.TabIndex = 2
        Me.btn_Einlernen1.Text = "lernen"
        '
        'picture_Fingerprint2
        '
        Me.picture_Fingerprint2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picture_Fingerprint2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picture_Fingerprint2.Location = New System.Drawing.Point(10, 106)
        Me.picture_Fingerprint2.Name = "picture_Fingerprint2"
        Me.picture_Fingerprint2.Size = New System.Drawing.Size(60, 72)
        '
        'btn_Einlernen2
        '
        Me.btn_Einlernen2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Einlernen2.Location = New System.Drawing.Point(80, 124)
        Me.btn_Einlernen2.Name = "btn_Einlernen2"
        Me.btn_Einlernen2.Size = New System.Drawing.Size(100, 36)
        Me.btn_Einlernen2.TabIndex = 3
        Me.btn_Einlernen2.Text = "lernen"
        '
        'picture_Fingerprint3
        '
        Me.picture_Fingerprint3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picture_Fingerprint3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picture_Fingerprint3.Location = New System.Drawing.Point(10, 188)
        Me.picture_Fingerprint3.Name = "picture_Fingerprint3"
        Me.picture_Fingerprint3.Size = New System.Drawing.Size(60, 72)
        '
        'btn_Einlernen3
        '
        Me.btn_Einlernen3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Einlernen3.Location = New System.Drawing.Point(80, 206)
        Me.btn_Einlernen3.Name = "btn_Einlernen3"
        Me.btn_Einlernen3.Size = New System.Drawing.Size(100, 36)
        Me.btn_Einlernen3.TabIndex = 4
        Me.btn_Einlernen3.Text = "lernen"
        '
        'lbl_FingerDreiMalAuflegen
        '
        Me.lbl_FingerDreiMalAuflegen.Location = New System.Drawing.Point(10, 272)
        Me.lbl_FingerDreiMalAuflegen.Name = "lbl_FingerDreiMalAuflegen"
        Me.lbl_FingerDreiMalAuflegen.Size = New System.Drawing.Size(170, 30)
        '
        'GroupBox_Kellnerschloss
        '
        Me.GroupBox_Kellnerschloss.Controls.Add(Me.ComboBox_ComPort)
        Me.GroupBox_Kellnerschloss.Controls.Add(Me.ComboBox_Baudrate)
        Me.GroupBox_Kellnerschloss.Controls.Add(Me.btn_aktivierenUndTest)
        Me.GroupBox_Kellnerschloss.Controls.Add(Me.lbl_Schluessel)
        Me.GroupBox_Kellnerschloss.Location = New System.Drawing.Point(816, 332)
        Me.GroupBox_Kellnerschloss.Name = "GroupBox_Kellnerschloss"
        Me.GroupBox_Kellnerschloss.Size = New System.Drawing.Size(190, 190)
        Me.GroupBox_Kellnerschloss.Text = "Kellnerschloss"
        '
        'ComboBox_ComPort
        '
        Me.ComboBox_ComPort.Location = New System.Drawing.Point(10, 28)
        Me.ComboBox_ComPort.Name = "ComboBox_ComPort"
        Me.ComboBox_ComPort.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox_ComPort.TabIndex = 5
        '
        'ComboBox_Baudrate
        '
        Me.ComboBox_Baudrate.Location = New System.Drawing.Point(10, 62)
        Me.ComboBox_Baudrate.Name = "ComboBox_Baudrate"
        Me.ComboBox_Baudrate.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox_Baudrate.TabIndex = 6
        '
        'btn_aktivierenUndTest
        '
        Me.btn_aktivierenUndTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_aktivierenUndTest.Location = New System.Drawing.Point(10, 98)
        Me.btn_aktivierenUndTest.Name = "btn_aktivierenUndTest"
        Me.btn_aktivierenUndTest.Size = New System.Drawing.Size(170, 44)
        Me.btn_aktivierenUndTest.TabIndex = 7
        Me.btn_aktivierenUndTest.Text = "aktivieren und testen"
        '
        'lbl_Schluessel
        '
        Me.lbl_Schluessel.Location = New System.Drawing.Point(10, 148)
        Me.lbl_Schluessel.Name = "lbl_Schluessel"
        Me.lbl_Schluessel.Size = New System.Drawing.Size(170, 36)
        '
        'btn_neu
        '
        Me.btn_neu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_neu.Location = New System.Drawing.Point(12, 584)
        Me.btn_neu.Name = "btn_neu"
        Me.btn_neu.Size = New System.Drawing.Size(240, 56)
        Me.btn_neu.TabIndex = 8
        Me.btn_neu.Text = "neuer Bediener"
        '
        'btn_speichern
        '
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_speichern.ForeColor = System.Drawing.Color.White
        Me.btn_speichern.UseVisualStyleBackColor = False
        Me.btn_speichern.Location = New System.Drawing.Point(262, 584)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(240, 56)
        Me.btn_speichern.TabIndex = 9
        Me.btn_speichern.Text = "speichern"
        '
        'btn_loeschen
        '
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Location = New System.Drawing.Point(512, 584)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(240, 56)
        Me.btn_loeschen.TabIndex = 10
        Me.btn_loeschen.Text = "löschen"
        '
        'btn_schliessen
        '
        Me.btn_schliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schliessen.Location = New System.Drawing.Point(762, 584)
        Me.btn_schliessen.Name = "btn_schliessen"
        Me.btn_schliessen.Size = New System.Drawing.Size(240, 56)
        Me.btn_schliessen.TabIndex = 11
        Me.btn_schliessen.Text = "schließen"
        '
        'frm_BenutzerSetup
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1018, 652)
        Me.ControlBox = False
        Me.Controls.Add(Me.ListView_Benutzer)
        Me.Controls.Add(Me.TableLayoutPanel_Felder)
        Me.Controls.Add(Me.GroupBox_Fingerprint)
        Me.Controls.Add(Me.GroupBox_Kellnerschloss)
        Me.Controls.Add(Me.btn_neu)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.btn_schliessen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frm_BenutzerSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Benutzer und Rechte"
        CType(Me.picture_Fingerprint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture_Fingerprint2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture_Fingerprint3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Fingerprint.ResumeLayout(False)
        Me.GroupBox_Kellnerschloss.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListView_Benutzer As ListView
    Friend WithEvents TableLayoutPanel_Felder As TableLayoutPanel
    Friend WithEvents GroupBox_Fingerprint As GroupBox
    Friend WithEvents picture_Fingerprint1 As PictureBox
    Friend WithEvents btn_Einlernen1 As Button
    Friend WithEvents picture_Fingerprint2 As PictureBox
    Friend WithEvents btn_Einlernen2 As Button
    Friend WithEvents picture_Fingerprint3 As PictureBox
    Friend WithEvents btn_Einlernen3 As Button
    Friend WithEvents lbl_FingerDreiMalAuflegen As Label
    Friend WithEvents GroupBox_Kellnerschloss As GroupBox
    Friend WithEvents ComboBox_ComPort As ComboBox
    Friend WithEvents ComboBox_Baudrate As ComboBox
    Friend WithEvents btn_aktivierenUndTest As Button
    Friend WithEvents lbl_Schluessel As Label
    Friend WithEvents btn_neu As Button
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_loeschen As Button
    Friend WithEvents btn_schliessen As Button
End Class
