<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Nummerneingabe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Nummerneingabe))
        Me.btn_beenden = New System.Windows.Forms.Button
        Me.Panel_TischNummer = New System.Windows.Forms.Panel
        Me.btn_komma = New System.Windows.Forms.Button
        Me.btn_Nr0 = New System.Windows.Forms.Button
        Me.lbl_Summe = New System.Windows.Forms.Label
        Me.btn_DEL = New System.Windows.Forms.Button
        Me.btn_Nr3 = New System.Windows.Forms.Button
        Me.btn_Nr2 = New System.Windows.Forms.Button
        Me.btn_Nr1 = New System.Windows.Forms.Button
        Me.btn_Nr6 = New System.Windows.Forms.Button
        Me.btn_Nr5 = New System.Windows.Forms.Button
        Me.btn_Nr4 = New System.Windows.Forms.Button
        Me.btn_Nr9 = New System.Windows.Forms.Button
        Me.btn_Nr8 = New System.Windows.Forms.Button
        Me.btn_Nr7 = New System.Windows.Forms.Button
        Me.lbl_Titel = New System.Windows.Forms.Label
        Me.btn_Abbruch = New System.Windows.Forms.Button
        Me.Panel_TischNummer.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_beenden
        '
        Me.btn_beenden.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_beenden.ForeColor = System.Drawing.Color.Black
        Me.btn_beenden.Location = New System.Drawing.Point(0, 346)
        Me.btn_beenden.Name = "btn_beenden"
        Me.btn_beenden.Size = New System.Drawing.Size(175, 54)
        Me.btn_beenden.TabIndex = 50
        Me.btn_beenden.Text = "Übernehmen"
        '
        'Panel_TischNummer
        '
        Me.Panel_TischNummer.BackColor = System.Drawing.Color.White
        Me.Panel_TischNummer.Controls.Add(Me.btn_komma)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr0)
        Me.Panel_TischNummer.Controls.Add(Me.lbl_Summe)
        Me.Panel_TischNummer.Controls.Add(Me.btn_DEL)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr3)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr2)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr1)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr6)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr5)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr4)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr9)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr8)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr7)
        Me.Panel_TischNummer.Location = New System.Drawing.Point(0, 39)
        Me.Panel_TischNummer.Name = "Panel_TischNummer"
        Me.Panel_TischNummer.Size = New System.Drawing.Size(255, 301)
        '
        'btn_komma
        '
        Me.btn_komma.BackColor = System.Drawing.Color.White
        Me.btn_komma.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_komma.Location = New System.Drawing.Point(80, 222)
        Me.btn_komma.Name = "btn_komma"
        Me.btn_komma.Size = New System.Drawing.Size(81, 75)
        Me.btn_komma.TabIndex = 58
        Me.btn_komma.Tag = ","
        Me.btn_komma.Text = ","
        '
        'btn_Nr0
        '
        Me.btn_Nr0.BackColor = System.Drawing.Color.White
        Me.btn_Nr0.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr0.Location = New System.Drawing.Point(0, 222)
        Me.btn_Nr0.Name = "btn_Nr0"
        Me.btn_Nr0.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr0.TabIndex = 56
        Me.btn_Nr0.Tag = "0"
        Me.btn_Nr0.Text = "0"
        '
        'lbl_Summe
        '
        Me.lbl_Summe.BackColor = System.Drawing.Color.White
        Me.lbl_Summe.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lbl_Summe.Location = New System.Drawing.Point(160, 260)
        Me.lbl_Summe.Name = "lbl_Summe"
        Me.lbl_Summe.Size = New System.Drawing.Size(84, 37)
        Me.lbl_Summe.Text = "0,00"
        Me.lbl_Summe.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_DEL
        '
        Me.btn_DEL.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_DEL.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_DEL.ForeColor = System.Drawing.Color.White
        Me.btn_DEL.Location = New System.Drawing.Point(160, 222)
        Me.btn_DEL.Name = "btn_DEL"
        Me.btn_DEL.Size = New System.Drawing.Size(81, 35)
        Me.btn_DEL.TabIndex = 57
        Me.btn_DEL.Tag = ""
        Me.btn_DEL.Text = "DEL"
        '
        'btn_Nr3
        '
        Me.btn_Nr3.BackColor = System.Drawing.Color.White
        Me.btn_Nr3.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr3.Location = New System.Drawing.Point(160, 148)
        Me.btn_Nr3.Name = "btn_Nr3"
        Me.btn_Nr3.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr3.TabIndex = 55
        Me.btn_Nr3.Tag = "3"
        Me.btn_Nr3.Text = "3"
        '
        'btn_Nr2
        '
        Me.btn_Nr2.BackColor = System.Drawing.Color.White
        Me.btn_Nr2.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr2.Location = New System.Drawing.Point(80, 148)
        Me.btn_Nr2.Name = "btn_Nr2"
        Me.btn_Nr2.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr2.TabIndex = 54
        Me.btn_Nr2.Tag = "2"
        Me.btn_Nr2.Text = "2"
        '
        'btn_Nr1
        '
        Me.btn_Nr1.BackColor = System.Drawing.Color.White
        Me.btn_Nr1.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr1.Location = New System.Drawing.Point(0, 148)
        Me.btn_Nr1.Name = "btn_Nr1"
        Me.btn_Nr1.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr1.TabIndex = 53
        Me.btn_Nr1.Tag = "1"
        Me.btn_Nr1.Text = "1"
        '
        'btn_Nr6
        '
        Me.btn_Nr6.BackColor = System.Drawing.Color.White
        Me.btn_Nr6.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr6.Location = New System.Drawing.Point(160, 74)
        Me.btn_Nr6.Name = "btn_Nr6"
        Me.btn_Nr6.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr6.TabIndex = 52
        Me.btn_Nr6.Tag = "6"
        Me.btn_Nr6.Text = "6"
        '
        'btn_Nr5
        '
        Me.btn_Nr5.BackColor = System.Drawing.Color.White
        Me.btn_Nr5.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr5.Location = New System.Drawing.Point(80, 74)
        Me.btn_Nr5.Name = "btn_Nr5"
        Me.btn_Nr5.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr5.TabIndex = 51
        Me.btn_Nr5.Tag = "5"
        Me.btn_Nr5.Text = "5"
        '
        'btn_Nr4
        '
        Me.btn_Nr4.BackColor = System.Drawing.Color.White
        Me.btn_Nr4.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr4.Location = New System.Drawing.Point(0, 74)
        Me.btn_Nr4.Name = "btn_Nr4"
        Me.btn_Nr4.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr4.TabIndex = 50
        Me.btn_Nr4.Tag = "4"
        Me.btn_Nr4.Text = "4"
        '
        'btn_Nr9
        '
        Me.btn_Nr9.BackColor = System.Drawing.Color.White
        Me.btn_Nr9.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr9.Location = New System.Drawing.Point(160, 0)
        Me.btn_Nr9.Name = "btn_Nr9"
        Me.btn_Nr9.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr9.TabIndex = 49
        Me.btn_Nr9.Tag = "9"
        Me.btn_Nr9.Text = "9"
        '
        'btn_Nr8
        '
        Me.btn_Nr8.BackColor = System.Drawing.Color.White
        Me.btn_Nr8.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr8.Location = New System.Drawing.Point(80, 0)
        Me.btn_Nr8.Name = "btn_Nr8"
        Me.btn_Nr8.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr8.TabIndex = 48
        Me.btn_Nr8.Tag = "8"
        Me.btn_Nr8.Text = "8"
        '
        'btn_Nr7
        '
        Me.btn_Nr7.BackColor = System.Drawing.Color.White
        Me.btn_Nr7.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Nr7.Location = New System.Drawing.Point(0, 0)
        Me.btn_Nr7.Name = "btn_Nr7"
        Me.btn_Nr7.Size = New System.Drawing.Size(81, 75)
        Me.btn_Nr7.TabIndex = 47
        Me.btn_Nr7.Tag = "7"
        Me.btn_Nr7.Text = "7"
        '
        'lbl_Titel
        '
        Me.lbl_Titel.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lbl_Titel.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(241, 53)
        Me.lbl_Titel.Text = "Prozente"
        Me.lbl_Titel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_Abbruch
        '
        Me.btn_Abbruch.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_Abbruch.ForeColor = System.Drawing.Color.White
        Me.btn_Abbruch.Location = New System.Drawing.Point(173, 346)
        Me.btn_Abbruch.Name = "btn_Abbruch"
        Me.btn_Abbruch.Size = New System.Drawing.Size(68, 54)
        Me.btn_Abbruch.TabIndex = 54
        Me.btn_Abbruch.Text = "Abbruch"
        '
        'frm_Nummerneingabe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Abbruch)
        Me.Controls.Add(Me.Panel_TischNummer)
        Me.Controls.Add(Me.btn_beenden)
        Me.Controls.Add(Me.lbl_Titel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frm_Nummerneingabe"
        Me.Tag = "NummerneingabeForm"
        Me.Text = "Nummerneingabe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_TischNummer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_beenden As System.Windows.Forms.Button
    Friend WithEvents Panel_TischNummer As System.Windows.Forms.Panel
    Friend WithEvents btn_DEL As System.Windows.Forms.Button
    Friend WithEvents btn_Nr0 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr3 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr2 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr1 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr6 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr5 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr4 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr9 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr8 As System.Windows.Forms.Button
    Friend WithEvents btn_Nr7 As System.Windows.Forms.Button
    Friend WithEvents lbl_Titel As System.Windows.Forms.Label
    Friend WithEvents lbl_Summe As System.Windows.Forms.Label
    Friend WithEvents btn_Abbruch As System.Windows.Forms.Button
    Friend WithEvents btn_komma As System.Windows.Forms.Button
End Class
