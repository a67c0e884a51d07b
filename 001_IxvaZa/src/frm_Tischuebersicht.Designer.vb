<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Tischuebersicht
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Tischuebersicht))
        Me.Panel_menue = New System.Windows.Forms.Panel()
        Me.btn_plan4 = New System.Windows.Forms.Button()
        Me.btn_Stammgast = New System.Windows.Forms.Button()
        Me.btn_plan1 = New System.Windows.Forms.Button()
        Me.btn_Tischnamen = New System.Windows.Forms.Button()
        Me.btn_eigeneTische = New System.Windows.Forms.Button()
        Me.btn_plan3 = New System.Windows.Forms.Button()
        Me.btn_belegteTische = New System.Windows.Forms.Button()
        Me.btn_plan2 = New System.Windows.Forms.Button()
        Me.btn_abmelden = New System.Windows.Forms.Button()
        Me.btn_Tischnummern = New System.Windows.Forms.Button()
        Me.btn_menue = New System.Windows.Forms.Button()
        Me.Panel_titel = New System.Windows.Forms.Panel()
        Me.lbl_Titel = New System.Windows.Forms.Label()
        Me.ListBox_Tische = New System.Windows.Forms.ListBox()
        Me.btn_oeffnen = New System.Windows.Forms.Button()
        Me.btn_Infobeleg = New System.Windows.Forms.Button()
        Me.Panel_TischNummer = New System.Windows.Forms.Panel()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_DEL = New System.Windows.Forms.Button()
        Me.btn_Nr0 = New System.Windows.Forms.Button()
        Me.btn_Nr3 = New System.Windows.Forms.Button()
        Me.btn_Nr2 = New System.Windows.Forms.Button()
        Me.btn_Nr1 = New System.Windows.Forms.Button()
        Me.btn_Nr6 = New System.Windows.Forms.Button()
        Me.btn_Nr5 = New System.Windows.Forms.Button()
        Me.btn_Nr4 = New System.Windows.Forms.Button()
        Me.btn_Nr9 = New System.Windows.Forms.Button()
        Me.btn_Nr8 = New System.Windows.Forms.Button()
        Me.btn_Nr7 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel_weiss_unten = New System.Windows.Forms.Panel()
        Me.KeepAliveTimer = New System.Windows.Forms.Timer()
        Me.Panel_Ueberdeckung = New System.Windows.Forms.Panel()
        Me.Panel_menue.SuspendLayout()
        Me.Panel_titel.SuspendLayout()
        Me.Panel_TischNummer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_menue
        '
        Me.Panel_menue.BackColor = System.Drawing.Color.White
        Me.Panel_menue.Controls.Add(Me.btn_plan4)
        Me.Panel_menue.Controls.Add(Me.btn_Stammgast)
        Me.Panel_menue.Controls.Add(Me.btn_plan1)
        Me.Panel_menue.Controls.Add(Me.btn_Tischnamen)
        Me.Panel_menue.Controls.Add(Me.btn_eigeneTische)
        Me.Panel_menue.Controls.Add(Me.btn_plan3)
        Me.Panel_menue.Controls.Add(Me.btn_belegteTische)
        Me.Panel_menue.Controls.Add(Me.btn_plan2)
        Me.Panel_menue.Controls.Add(Me.btn_abmelden)
        Me.Panel_menue.Controls.Add(Me.btn_Tischnummern)
        Me.Panel_menue.Location = New System.Drawing.Point(28, 48)
        Me.Panel_menue.Name = "Panel_menue"
        Me.Panel_menue.Size = New System.Drawing.Size(240, 194)
        Me.Panel_menue.Tag = ""
        '
        'btn_plan4
        '
        Me.btn_plan4.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_plan4.Location = New System.Drawing.Point(122, 117)
        Me.btn_plan4.Name = "btn_plan4"
        Me.btn_plan4.Size = New System.Drawing.Size(115, 35)
        Me.btn_plan4.TabIndex = 57
        Me.btn_plan4.Tag = "4"
        Me.btn_plan4.Text = "Tischplan 4"
        '
        'btn_Stammgast
        '
        Me.btn_Stammgast.BackColor = System.Drawing.Color.Yellow
        Me.btn_Stammgast.Location = New System.Drawing.Point(3, 79)
        Me.btn_Stammgast.Name = "btn_Stammgast"
        Me.btn_Stammgast.Size = New System.Drawing.Size(115, 35)
        Me.btn_Stammgast.TabIndex = 56
        Me.btn_Stammgast.Tag = ""
        Me.btn_Stammgast.Text = "Stammgäste"
        '
        'btn_plan1
        '
        Me.btn_plan1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_plan1.Location = New System.Drawing.Point(122, 3)
        Me.btn_plan1.Name = "btn_plan1"
        Me.btn_plan1.Size = New System.Drawing.Size(115, 35)
        Me.btn_plan1.TabIndex = 55
        Me.btn_plan1.Tag = "1"
        Me.btn_plan1.Text = "Tischplan 1"
        '
        'btn_Tischnamen
        '
        Me.btn_Tischnamen.BackColor = System.Drawing.Color.Yellow
        Me.btn_Tischnamen.Location = New System.Drawing.Point(3, 41)
        Me.btn_Tischnamen.Name = "btn_Tischnamen"
        Me.btn_Tischnamen.Size = New System.Drawing.Size(115, 35)
        Me.btn_Tischnamen.TabIndex = 54
        Me.btn_Tischnamen.Tag = ""
        Me.btn_Tischnamen.Text = "Tischnamen"
        '
        'btn_eigeneTische
        '
        Me.btn_eigeneTische.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_eigeneTische.Location = New System.Drawing.Point(3, 155)
        Me.btn_eigeneTische.Name = "btn_eigeneTische"
        Me.btn_eigeneTische.Size = New System.Drawing.Size(115, 35)
        Me.btn_eigeneTische.TabIndex = 53
        Me.btn_eigeneTische.Tag = ""
        Me.btn_eigeneTische.Text = "eigene Tische"
        '
        'btn_plan3
        '
        Me.btn_plan3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_plan3.Location = New System.Drawing.Point(122, 79)
        Me.btn_plan3.Name = "btn_plan3"
        Me.btn_plan3.Size = New System.Drawing.Size(115, 35)
        Me.btn_plan3.TabIndex = 52
        Me.btn_plan3.Tag = "3"
        Me.btn_plan3.Text = "Tischplan 3"
        '
        'btn_belegteTische
        '
        Me.btn_belegteTische.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_belegteTische.Location = New System.Drawing.Point(3, 117)
        Me.btn_belegteTische.Name = "btn_belegteTische"
        Me.btn_belegteTische.Size = New System.Drawing.Size(115, 35)
        Me.btn_belegteTische.TabIndex = 51
        Me.btn_belegteTische.Tag = ""
        Me.btn_belegteTische.Text = "belegte Tische"
        '
        'btn_plan2
        '
        Me.btn_plan2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_plan2.Location = New System.Drawing.Point(122, 41)
        Me.btn_plan2.Name = "btn_plan2"
        Me.btn_plan2.Size = New System.Drawing.Size(115, 35)
        Me.btn_plan2.TabIndex = 50
        Me.btn_plan2.Tag = "2"
        Me.btn_plan2.Text = "Tischplan 2"
        '
        'btn_abmelden
        '
        Me.btn_abmelden.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_abmelden.ForeColor = System.Drawing.Color.White
        Me.btn_abmelden.Location = New System.Drawing.Point(122, 155)
        Me.btn_abmelden.Name = "btn_abmelden"
        Me.btn_abmelden.Size = New System.Drawing.Size(115, 35)
        Me.btn_abmelden.TabIndex = 48
        Me.btn_abmelden.Tag = ""
        Me.btn_abmelden.Text = "abmelden"
        '
        'btn_Tischnummern
        '
        Me.btn_Tischnummern.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn_Tischnummern.Location = New System.Drawing.Point(3, 3)
        Me.btn_Tischnummern.Name = "btn_Tischnummern"
        Me.btn_Tischnummern.Size = New System.Drawing.Size(115, 35)
        Me.btn_Tischnummern.TabIndex = 46
        Me.btn_Tischnummern.Tag = ""
        Me.btn_Tischnummern.Text = "Tischnummer"
        '
        'btn_menue
        '
        Me.btn_menue.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_menue.Location = New System.Drawing.Point(189, 0)
        Me.btn_menue.Name = "btn_menue"
        Me.btn_menue.Size = New System.Drawing.Size(51, 30)
        Me.btn_menue.TabIndex = 47
        Me.btn_menue.Text = "..."
        '
        'Panel_titel
        '
        Me.Panel_titel.BackColor = System.Drawing.Color.White
        Me.Panel_titel.Controls.Add(Me.lbl_Titel)
        Me.Panel_titel.Location = New System.Drawing.Point(0, 0)
        Me.Panel_titel.Name = "Panel_titel"
        Me.Panel_titel.Size = New System.Drawing.Size(315, 30)
        '
        'lbl_Titel
        '
        Me.lbl_Titel.BackColor = System.Drawing.Color.White
        Me.lbl_Titel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lbl_Titel.Location = New System.Drawing.Point(3, 0)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(309, 45)
        Me.lbl_Titel.Text = "Frau Muster" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "13.08.2014 08:56"
        '
        'ListBox_Tische
        '
        Me.ListBox_Tische.BackColor = System.Drawing.Color.White
        Me.ListBox_Tische.Location = New System.Drawing.Point(28, 248)
        Me.ListBox_Tische.Name = "ListBox_Tische"
        Me.ListBox_Tische.Size = New System.Drawing.Size(98, 72)
        Me.ListBox_Tische.TabIndex = 50
        Me.ListBox_Tische.Visible = False
        '
        'btn_oeffnen
        '
        Me.btn_oeffnen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_oeffnen.Enabled = False
        Me.btn_oeffnen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn_oeffnen.Location = New System.Drawing.Point(0, 352)
        Me.btn_oeffnen.Name = "btn_oeffnen"
        Me.btn_oeffnen.Size = New System.Drawing.Size(122, 48)
        Me.btn_oeffnen.TabIndex = 54
        Me.btn_oeffnen.Tag = ""
        Me.btn_oeffnen.Text = "öffnen"
        '
        'btn_Infobeleg
        '
        Me.btn_Infobeleg.BackColor = System.Drawing.Color.Yellow
        Me.btn_Infobeleg.Enabled = False
        Me.btn_Infobeleg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Infobeleg.Location = New System.Drawing.Point(121, 352)
        Me.btn_Infobeleg.Name = "btn_Infobeleg"
        Me.btn_Infobeleg.Size = New System.Drawing.Size(119, 48)
        Me.btn_Infobeleg.TabIndex = 55
        Me.btn_Infobeleg.Tag = ""
        Me.btn_Infobeleg.Text = "Infobeleg"
        '
        'Panel_TischNummer
        '
        Me.Panel_TischNummer.BackColor = System.Drawing.Color.White
        Me.Panel_TischNummer.Controls.Add(Me.btn_ok)
        Me.Panel_TischNummer.Controls.Add(Me.btn_DEL)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr0)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr3)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr2)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr1)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr6)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr5)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr4)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr9)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr8)
        Me.Panel_TischNummer.Controls.Add(Me.btn_Nr7)
        Me.Panel_TischNummer.Location = New System.Drawing.Point(738, 32)
        Me.Panel_TischNummer.Name = "Panel_TischNummer"
        Me.Panel_TischNummer.Size = New System.Drawing.Size(253, 333)
        Me.Panel_TischNummer.Visible = False
        '
        'btn_ok
        '
        Me.btn_ok.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_ok.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_ok.Location = New System.Drawing.Point(157, 243)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(84, 78)
        Me.btn_ok.TabIndex = 58
        Me.btn_ok.Tag = ""
        Me.btn_ok.Text = "OK"
        '
        'btn_DEL
        '
        Me.btn_DEL.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_DEL.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.btn_DEL.ForeColor = System.Drawing.Color.White
        Me.btn_DEL.Location = New System.Drawing.Point(79, 243)
        Me.btn_DEL.Name = "btn_DEL"
        Me.btn_DEL.Size = New System.Drawing.Size(80, 78)
        Me.btn_DEL.TabIndex = 57
        Me.btn_DEL.Tag = ""
        Me.btn_DEL.Text = "löschen"
        '
        'btn_Nr0
        '
        Me.btn_Nr0.BackColor = System.Drawing.Color.White
        Me.btn_Nr0.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr0.Location = New System.Drawing.Point(0, 243)
        Me.btn_Nr0.Name = "btn_Nr0"
        Me.btn_Nr0.Size = New System.Drawing.Size(81, 78)
        Me.btn_Nr0.TabIndex = 56
        Me.btn_Nr0.Tag = ""
        Me.btn_Nr0.Text = "0"
        '
        'btn_Nr3
        '
        Me.btn_Nr3.BackColor = System.Drawing.Color.White
        Me.btn_Nr3.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr3.Location = New System.Drawing.Point(157, 163)
        Me.btn_Nr3.Name = "btn_Nr3"
        Me.btn_Nr3.Size = New System.Drawing.Size(84, 82)
        Me.btn_Nr3.TabIndex = 55
        Me.btn_Nr3.Tag = ""
        Me.btn_Nr3.Text = "3"
        '
        'btn_Nr2
        '
        Me.btn_Nr2.BackColor = System.Drawing.Color.White
        Me.btn_Nr2.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr2.Location = New System.Drawing.Point(79, 163)
        Me.btn_Nr2.Name = "btn_Nr2"
        Me.btn_Nr2.Size = New System.Drawing.Size(80, 82)
        Me.btn_Nr2.TabIndex = 54
        Me.btn_Nr2.Tag = ""
        Me.btn_Nr2.Text = "2"
        '
        'btn_Nr1
        '
        Me.btn_Nr1.BackColor = System.Drawing.Color.White
        Me.btn_Nr1.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr1.Location = New System.Drawing.Point(0, 163)
        Me.btn_Nr1.Name = "btn_Nr1"
        Me.btn_Nr1.Size = New System.Drawing.Size(81, 82)
        Me.btn_Nr1.TabIndex = 53
        Me.btn_Nr1.Tag = ""
        Me.btn_Nr1.Text = "1"
        '
        'btn_Nr6
        '
        Me.btn_Nr6.BackColor = System.Drawing.Color.White
        Me.btn_Nr6.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr6.Location = New System.Drawing.Point(157, 83)
        Me.btn_Nr6.Name = "btn_Nr6"
        Me.btn_Nr6.Size = New System.Drawing.Size(84, 82)
        Me.btn_Nr6.TabIndex = 52
        Me.btn_Nr6.Tag = ""
        Me.btn_Nr6.Text = "6"
        '
        'btn_Nr5
        '
        Me.btn_Nr5.BackColor = System.Drawing.Color.White
        Me.btn_Nr5.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr5.Location = New System.Drawing.Point(79, 83)
        Me.btn_Nr5.Name = "btn_Nr5"
        Me.btn_Nr5.Size = New System.Drawing.Size(80, 82)
        Me.btn_Nr5.TabIndex = 51
        Me.btn_Nr5.Tag = ""
        Me.btn_Nr5.Text = "5"
        '
        'btn_Nr4
        '
        Me.btn_Nr4.BackColor = System.Drawing.Color.White
        Me.btn_Nr4.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr4.Location = New System.Drawing.Point(0, 83)
        Me.btn_Nr4.Name = "btn_Nr4"
        Me.btn_Nr4.Size = New System.Drawing.Size(81, 82)
        Me.btn_Nr4.TabIndex = 50
        Me.btn_Nr4.Tag = ""
        Me.btn_Nr4.Text = "4"
        '
        'btn_Nr9
        '
        Me.btn_Nr9.BackColor = System.Drawing.Color.White
        Me.btn_Nr9.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr9.Location = New System.Drawing.Point(157, 3)
        Me.btn_Nr9.Name = "btn_Nr9"
        Me.btn_Nr9.Size = New System.Drawing.Size(84, 82)
        Me.btn_Nr9.TabIndex = 49
        Me.btn_Nr9.Tag = ""
        Me.btn_Nr9.Text = "9"
        '
        'btn_Nr8
        '
        Me.btn_Nr8.BackColor = System.Drawing.Color.White
        Me.btn_Nr8.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr8.Location = New System.Drawing.Point(79, 3)
        Me.btn_Nr8.Name = "btn_Nr8"
        Me.btn_Nr8.Size = New System.Drawing.Size(80, 82)
        Me.btn_Nr8.TabIndex = 48
        Me.btn_Nr8.Tag = ""
        Me.btn_Nr8.Text = "8"
        '
        'btn_Nr7
        '
        Me.btn_Nr7.BackColor = System.Drawing.Color.White
        Me.btn_Nr7.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Nr7.Location = New System.Drawing.Point(0, 3)
        Me.btn_Nr7.Name = "btn_Nr7"
        Me.btn_Nr7.Size = New System.Drawing.Size(81, 82)
        Me.btn_Nr7.TabIndex = 47
        Me.btn_Nr7.Tag = ""
        Me.btn_Nr7.Text = "7"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(18, 73)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 169)
        Me.PictureBox1.Visible = False
        '
        'Panel_weiss_unten
        '
        Me.Panel_weiss_unten.BackColor = System.Drawing.Color.White
        Me.Panel_weiss_unten.Location = New System.Drawing.Point(0, 301)
        Me.Panel_weiss_unten.Name = "Panel_weiss_unten"
        Me.Panel_weiss_unten.Size = New System.Drawing.Size(666, 160)
        '
        'KeepAliveTimer
        '
        Me.KeepAliveTimer.Interval = 20000
        '
        'Panel_Ueberdeckung
        '
        Me.Panel_Ueberdeckung.BackColor = System.Drawing.Color.White
        Me.Panel_Ueberdeckung.Location = New System.Drawing.Point(453, 14)
        Me.Panel_Ueberdeckung.Name = "Panel_Ueberdeckung"
        Me.Panel_Ueberdeckung.Size = New System.Drawing.Size(253, 103)
        Me.Panel_Ueberdeckung.Visible = False
        '
        'frm_Tischuebersicht
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1240, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel_Ueberdeckung)
        Me.Controls.Add(Me.btn_Infobeleg)
        Me.Controls.Add(Me.Panel_menue)
        Me.Controls.Add(Me.btn_oeffnen)
        Me.Controls.Add(Me.btn_menue)
        Me.Controls.Add(Me.Panel_titel)
        Me.Controls.Add(Me.ListBox_Tische)
        Me.Controls.Add(Me.Panel_TischNummer)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel_weiss_unten)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frm_Tischuebersicht"
        Me.Tag = "Tischuebersichtsform"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_menue.ResumeLayout(False)
        Me.Panel_titel.ResumeLayout(False)
        Me.Panel_TischNummer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_menue As System.Windows.Forms.Panel
    Friend WithEvents btn_abmelden As System.Windows.Forms.Button
    Friend WithEvents btn_menue As System.Windows.Forms.Button
    Friend WithEvents btn_Tischnummern As System.Windows.Forms.Button
    Friend WithEvents btn_plan2 As System.Windows.Forms.Button
    Friend WithEvents btn_Tischnamen As System.Windows.Forms.Button
    Friend WithEvents btn_eigeneTische As System.Windows.Forms.Button
    Friend WithEvents btn_plan3 As System.Windows.Forms.Button
    Friend WithEvents btn_belegteTische As System.Windows.Forms.Button
    Friend WithEvents Panel_titel As System.Windows.Forms.Panel
    Friend WithEvents lbl_Titel As System.Windows.Forms.Label
    Friend WithEvents btn_plan1 As System.Windows.Forms.Button
    Friend WithEvents ListBox_Tische As System.Windows.Forms.ListBox
    Friend WithEvents btn_oeffnen As System.Windows.Forms.Button
    Friend WithEvents btn_Infobeleg As System.Windows.Forms.Button
    Friend WithEvents btn_plan4 As System.Windows.Forms.Button
    Friend WithEvents btn_Stammgast As System.Windows.Forms.Button
    Friend WithEvents Panel_TischNummer As System.Windows.Forms.Panel
    Friend WithEvents btn_Nr7 As System.Windows.Forms.Button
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_weiss_unten As System.Windows.Forms.Panel
    Friend WithEvents KeepAliveTimer As System.Windows.Forms.Timer
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents Panel_Ueberdeckung As System.Windows.Forms.Panel
End Class
