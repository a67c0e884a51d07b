<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Dualdisplay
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
        Me.components = New System.ComponentModel.Container()
        Me.lbl_Standardtext1 = New System.Windows.Forms.Label()
        Me.lbl_Standardtext2 = New System.Windows.Forms.Label()
        Me.ListView_Buchungen = New System.Windows.Forms.ListView()
        Me.pic_Werbung = New System.Windows.Forms.PictureBox()
        Me.Panel_Artikelinfo = New System.Windows.Forms.Panel()
        Me.pic_Artikelbild = New System.Windows.Forms.PictureBox()
        Me.lbl_Artikelbezeichnung = New System.Windows.Forms.Label()
        Me.lbl_artikelinformationen = New System.Windows.Forms.Label()
        Me.Timer_Slideshow = New System.Windows.Forms.Timer(Me.components)
        CType(Me.pic_Werbung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Artikelbild, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Artikelinfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Standardtext1
        '
        Me.lbl_Standardtext1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Standardtext1.Name = "lbl_Standardtext1"
        Me.lbl_Standardtext1.Size = New System.Drawing.Size(1024, 60)
        Me.lbl_Standardtext1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Standardtext2
        '
        Me.lbl_Standardtext2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_Standardtext2.Name = "lbl_Standardtext2"
        Me.lbl_Standardtext2.Size = New System.Drawing.Size(1024, 60)
        Me.lbl_Standardtext2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView_Buchungen
        '
        Me.ListView_Buchungen.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListView_Buchungen.FullRowSelect = True
        Me.ListView_Buchungen.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_Buchungen.Name = "ListView_Buchungen"
        Me.ListView_Buchungen.Size = New System.Drawing.Size(480, 648)
        Me.ListView_Buchungen.View = System.Windows.Forms.View.Details
        '
        'pic_Werbung
        '
        Me.pic_Werbung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic_Werbung.Name = "pic_Werbung"
        Me.pic_Werbung.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Panel_Artikelinfo
        '
        Me.Panel_Artikelinfo.BackColor = System.Drawing.Color.White
        Me.Panel_Artikelinfo.Controls.Add(Me.lbl_artikelinformationen)
        Me.Panel_Artikelinfo.Controls.Add(Me.lbl_Artikelbezeichnung)
        Me.Panel_Artikelinfo.Controls.Add(Me.pic_Artikelbild)
        Me.Panel_Artikelinfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Artikelinfo.Name = "Panel_Artikelinfo"
        Me.Panel_Artikelinfo.Visible = False
        '
        'pic_Artikelbild
        '
        Me.pic_Artikelbild.Dock = System.Windows.Forms.DockStyle.Top
        Me.pic_Artikelbild.Name = "pic_Artikelbild"
        Me.pic_Artikelbild.Size = New System.Drawing.Size(544, 360)
        Me.pic_Artikelbild.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'lbl_Artikelbezeichnung
        '
        Me.lbl_Artikelbezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Artikelbezeichnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_Artikelbezeichnung.Name = "lbl_Artikelbezeichnung"
        Me.lbl_Artikelbezeichnung.Size = New System.Drawing.Size(544, 60)
        Me.lbl_Artikelbezeichnung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_artikelinformationen
        '
        Me.lbl_artikelinformationen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_artikelinformationen.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!)
        Me.lbl_artikelinformationen.Name = "lbl_artikelinformationen"
        '
        'Timer_Slideshow
        '
        Me.Timer_Slideshow.Interval = 10000
        '
        'frm_Dualdisplay
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Panel_Artikelinfo)
        Me.Controls.Add(Me.pic_Werbung)
        Me.Controls.Add(Me.ListView_Buchungen)
        Me.Controls.Add(Me.lbl_Standardtext2)
        Me.Controls.Add(Me.lbl_Standardtext1)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!)
        Me.Name = "frm_Dualdisplay"
        Me.Text = "Kundenmonitor"
        CType(Me.pic_Werbung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Artikelbild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Artikelinfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbl_Standardtext1 As Label
    Friend WithEvents lbl_Standardtext2 As Label
    Friend WithEvents ListView_Buchungen As ListView
    Friend WithEvents pic_Werbung As PictureBox
    Friend WithEvents Panel_Artikelinfo As Panel
    Friend WithEvents pic_Artikelbild As PictureBox
    Friend WithEvents lbl_Artikelbezeichnung As Label
    Friend WithEvents lbl_artikelinformationen As Label
    Friend WithEvents Timer_Slideshow As Timer
End Class
