Partial Class frm_backoffice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
		Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
		Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_backoffice))
		Me.Button1 = New System.Windows.Forms.Button()
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
		Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DatensicherungDurchführenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
		Me.KundenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
		Me.TagesbeginnTagesendeÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.BuchungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DatenImportUndExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ManagerBeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ArtikelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.LagerstandsverwaltungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.LagerstandslisteInventurlisteDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.LagerzugangLagerumbuchungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ArtikeletikettenDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
		Me.GrundeinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HotelsoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ZahlungsterminalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.KüchendisplayFerndisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.KundenmonitorWerbemonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.BarcodescannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.GastroOnlineShopToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.LieferservicesmjamLieferserviceatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.AuswertungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.BedienerberichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MitarbeiterBonierberichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.KundenumsatzauswertungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ArtikelgruppenberichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MonatsKontrolllisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ZahlarrberichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.GutscheinauswertungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.BelegnachdruckeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.RechnungNachdruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.GutschriftErstellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.OffenePostenVerwaltungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ZahlenMitCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.BewegungsdatenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
		Me.TSEModulUndEFSTAKonfigurierenDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
		Me.EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SonderfunktionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.KassenbuchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.TischEntsperrenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.GeplantePreiseEinspielenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.InternesLogfileEreignisprotokollToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
		Me.BFImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.OnlineHandbuchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FernwartungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FernwartungRESETneueAnydeskIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SeriennummerÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.LizenzverlängerungSofortAbholenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.USBGeräteInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.OnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.btn_Touchscreentasten = New System.Windows.Forms.Button()
		Me.btn_Artikelstamm = New System.Windows.Forms.Button()
		Me.btn_Zahlarten = New System.Windows.Forms.Button()
		Me.btn_TouchscreentastenPDA = New System.Windows.Forms.Button()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
		Me.Panel_Sicherung = New System.Windows.Forms.Panel()
		Me.lbl_Sicherungstext = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.ProgressBar_Sicherung = New System.Windows.Forms.ProgressBar()
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Chart_BackofficeUnten = New System.Windows.Forms.DataVisualization.Charting.Chart()
		Me.ContextMenuStrip_Tastatur = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.OnScreenTastaturStartenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.lbl_firmenuebersichttitel = New System.Windows.Forms.Label()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Label_AuswertungsErloes = New System.Windows.Forms.Label()
		Me.Label_AuswertungsUmsatz = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.PictureBox_ChartAktualisieren = New System.Windows.Forms.PictureBox()
		Me.Label_NochNichtsGebucht = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.PictureBox3 = New System.Windows.Forms.PictureBox()
		Me.Button_Zahlartbericht = New System.Windows.Forms.Button()
		Me.Button_Zeiterfassungauswertung = New System.Windows.Forms.Button()
		Me.Button_MehrAuswertungen = New System.Windows.Forms.Button()
		Me.PictureBox6 = New System.Windows.Forms.PictureBox()
		Me.PictureBox2 = New System.Windows.Forms.PictureBox()
		Me.PictureBox5 = New System.Windows.Forms.PictureBox()
		Me.PictureBox4 = New System.Windows.Forms.PictureBox()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
		Me.btn_Tagesabschluss = New System.Windows.Forms.Button()
		Me.btn_ErweiterteBelegsuche = New System.Windows.Forms.Button()
		Me.btn_aenderungsprotokoll = New System.Windows.Forms.Button()
		Me.btn_PDATischplan = New System.Windows.Forms.Button()
		Me.btn_grafischerTischplan = New System.Windows.Forms.Button()
		Me.btn_Kundendaten = New System.Windows.Forms.Button()
		Me.btn_Tische = New System.Windows.Forms.Button()
		Me.btn_Druckerkonfiguration = New System.Windows.Forms.Button()
		Me.btn_Preisebenen = New System.Windows.Forms.Button()
		Me.btn_Rechnungslayout = New System.Windows.Forms.Button()
		Me.btn_benutzer = New System.Windows.Forms.Button()
		Me.btn_System = New System.Windows.Forms.Button()
		Me.DEELSTERMeldungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuStrip1.SuspendLayout()
		Me.Panel_Sicherung.SuspendLayout()
		CType(Me.Chart_BackofficeUnten, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ContextMenuStrip_Tastatur.SuspendLayout()
		Me.Panel1.SuspendLayout()
		CType(Me.PictureBox_ChartAktualisieren, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'Button1
		Me.Button1.BackColor = System.Drawing.Color.White
		Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Button1.ForeColor = System.Drawing.Color.Black
		Me.Button1.Location = New System.Drawing.Point(694, 675)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(287, 35)
		Me.Button1.TabIndex = 19
		Me.Button1.Text = " verlassen"
		Me.Button1.UseVisualStyleBackColor = False
		'MenuStrip1
		Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.ArtikelToolStripMenuItem, Me.GrundeinstellungenToolStripMenuItem, Me.AuswertungenToolStripMenuItem, Me.BelegnachdruckeToolStripMenuItem, Me.BewegungsdatenToolStripMenuItem, Me.SonderfunktionenToolStripMenuItem, Me.HilfeToolStripMenuItem})
		Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(1008, 27)
		Me.MenuStrip1.TabIndex = 18
		Me.MenuStrip1.Text = "MenuStrip1"
		'DateiToolStripMenuItem
		Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatensicherungDurchführenToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripMenuItem9, Me.DatenImportUndExportToolStripMenuItem, Me.ManagerBeendenToolStripMenuItem})
		Me.DateiToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
		Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(53, 23)
		Me.DateiToolStripMenuItem.Text = "Datei"
		'DatensicherungDurchführenToolStripMenuItem
		Me.DatensicherungDurchführenToolStripMenuItem.Name = "DatensicherungDurchführenToolStripMenuItem"
		Me.DatensicherungDurchführenToolStripMenuItem.Size = New System.Drawing.Size(307, 24)
		Me.DatensicherungDurchführenToolStripMenuItem.Text = "Datensicherung durchführen"
		'ToolStripMenuItem3
		Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
		Me.ToolStripMenuItem3.Size = New System.Drawing.Size(307, 24)
		Me.ToolStripMenuItem3.Text = "Artikeldaten aus Sicherung einspielen"
		'ToolStripMenuItem9
		Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem8, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.KundenToolStripMenuItem, Me.ToolStripMenuItem14, Me.TagesbeginnTagesendeÄndernToolStripMenuItem, Me.ToolStripSeparator1, Me.BuchungenToolStripMenuItem})
		Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
		Me.ToolStripMenuItem9.Size = New System.Drawing.Size(307, 24)
		Me.ToolStripMenuItem9.Text = "Reset"
		'ToolStripMenuItem16
		Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
		Me.ToolStripMenuItem16.Size = New System.Drawing.Size(304, 24)
		Me.ToolStripMenuItem16.Text = "Alle Artikel löschen"
		'ToolStripMenuItem8
		Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
		Me.ToolStripMenuItem8.Size = New System.Drawing.Size(304, 24)
		Me.ToolStripMenuItem8.Text = "FlexX Touchtasten Kasse löschen"
		'ToolStripMenuItem18
		Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
		Me.ToolStripMenuItem18.Size = New System.Drawing.Size(304, 24)
		Me.ToolStripMenuItem18.Text = "FlexX Touchtasten PDA löschen"
		'ToolStripMenuItem19
		Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
		Me.ToolStripMenuItem19.Size = New System.Drawing.Size(304, 24)
		Me.ToolStripMenuItem19.Text = "Kassenbuch löschen"
		'KundenToolStripMenuItem
		Me.KundenToolStripMenuItem.Name = "KundenToolStripMenuItem"
		Me.KundenToolStripMenuItem.Size = New System.Drawing.Size(304, 24)
		Me.KundenToolStripMenuItem.Text = "Kundendaten löschen"
		'ToolStripMenuItem14
		Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
		Me.ToolStripMenuItem14.Size = New System.Drawing.Size(304, 24)
		Me.ToolStripMenuItem14.Text = "Lagerstände löschen"
		'TagesbeginnTagesendeÄndernToolStripMenuItem
		Me.TagesbeginnTagesendeÄndernToolStripMenuItem.Name = "TagesbeginnTagesendeÄndernToolStripMenuItem"
		Me.TagesbeginnTagesendeÄndernToolStripMenuItem.Size = New System.Drawing.Size(304, 24)
		Me.TagesbeginnTagesendeÄndernToolStripMenuItem.Text = "Tagesbeginn/Tagesende neu setzen"
		'ToolStripSeparator1
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(301, 6)
		'BuchungenToolStripMenuItem
		Me.BuchungenToolStripMenuItem.Name = "BuchungenToolStripMenuItem"
		Me.BuchungenToolStripMenuItem.Size = New System.Drawing.Size(304, 24)
		Me.BuchungenToolStripMenuItem.Text = "Buchungen löschen (scharf schalten)"
		'DatenImportUndExportToolStripMenuItem
		Me.DatenImportUndExportToolStripMenuItem.Name = "DatenImportUndExportToolStripMenuItem"
		Me.DatenImportUndExportToolStripMenuItem.Size = New System.Drawing.Size(307, 24)
		Me.DatenImportUndExportToolStripMenuItem.Text = "Demodatensätze importieren"
		'ManagerBeendenToolStripMenuItem
		Me.ManagerBeendenToolStripMenuItem.Name = "ManagerBeendenToolStripMenuItem"
		Me.ManagerBeendenToolStripMenuItem.Size = New System.Drawing.Size(307, 24)
		Me.ManagerBeendenToolStripMenuItem.Text = "Administration beenden"
		'ArtikelToolStripMenuItem
		Me.ArtikelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LagerstandsverwaltungToolStripMenuItem, Me.LagerstandslisteInventurlisteDruckenToolStripMenuItem, Me.LagerzugangLagerumbuchungToolStripMenuItem, Me.ToolStripMenuItem5, Me.ArtikeletikettenDruckenToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem15})
		Me.ArtikelToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.ArtikelToolStripMenuItem.Name = "ArtikelToolStripMenuItem"
		Me.ArtikelToolStripMenuItem.Size = New System.Drawing.Size(102, 23)
		Me.ArtikelToolStripMenuItem.Text = "Artikelstamm"
		'LagerstandsverwaltungToolStripMenuItem
		Me.LagerstandsverwaltungToolStripMenuItem.Name = "LagerstandsverwaltungToolStripMenuItem"
		Me.LagerstandsverwaltungToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
		Me.LagerstandsverwaltungToolStripMenuItem.Text = "Artikelliste drucken"
		'LagerstandslisteInventurlisteDruckenToolStripMenuItem
		Me.LagerstandslisteInventurlisteDruckenToolStripMenuItem.Name = "LagerstandslisteInventurlisteDruckenToolStripMenuItem"
		Me.LagerstandslisteInventurlisteDruckenToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
		Me.LagerstandslisteInventurlisteDruckenToolStripMenuItem.Text = "Lagerbestandsliste / Bestellvorschlag"
		'LagerzugangLagerumbuchungToolStripMenuItem
		Me.LagerzugangLagerumbuchungToolStripMenuItem.Name = "LagerzugangLagerumbuchungToolStripMenuItem"
		Me.LagerzugangLagerumbuchungToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
		Me.LagerzugangLagerumbuchungToolStripMenuItem.Text = "Lagerzugang / Lagerumbuchung"
		'ToolStripMenuItem5
		Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
		Me.ToolStripMenuItem5.Size = New System.Drawing.Size(303, 24)
		Me.ToolStripMenuItem5.Text = "Artikelpreis Mehrfachbearbeitung"
		'ArtikeletikettenDruckenToolStripMenuItem
		Me.ArtikeletikettenDruckenToolStripMenuItem.Name = "ArtikeletikettenDruckenToolStripMenuItem"
		Me.ArtikeletikettenDruckenToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
		Me.ArtikeletikettenDruckenToolStripMenuItem.Text = "Artikeletiketten drucken"
		'ToolStripSeparator3
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(300, 6)
		'ToolStripMenuItem15
		Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
		Me.ToolStripMenuItem15.Size = New System.Drawing.Size(303, 24)
		Me.ToolStripMenuItem15.Text = "Artikelimport aus CSV-Datei"
		'GrundeinstellungenToolStripMenuItem
		Me.GrundeinstellungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HotelsoftwareToolStripMenuItem, Me.ZahlungsterminalToolStripMenuItem, Me.KüchendisplayFerndisplayToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuItem1, Me.KundenmonitorWerbemonitorToolStripMenuItem, Me.BarcodescannerToolStripMenuItem, Me.ToolStripSeparator4, Me.GastroOnlineShopToolStripMenuItem1, Me.ToolStripMenuItem2, Me.LieferservicesmjamLieferserviceatToolStripMenuItem})
		Me.GrundeinstellungenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.GrundeinstellungenToolStripMenuItem.Name = "GrundeinstellungenToolStripMenuItem"
		Me.GrundeinstellungenToolStripMenuItem.Size = New System.Drawing.Size(104, 23)
		Me.GrundeinstellungenToolStripMenuItem.Text = "Schnittstellen"
		'HotelsoftwareToolStripMenuItem
		Me.HotelsoftwareToolStripMenuItem.Name = "HotelsoftwareToolStripMenuItem"
		Me.HotelsoftwareToolStripMenuItem.Size = New System.Drawing.Size(359, 24)
		Me.HotelsoftwareToolStripMenuItem.Text = "Hotelsoftware konfigurieren"
		'ZahlungsterminalToolStripMenuItem
		Me.ZahlungsterminalToolStripMenuItem.Name = "ZahlungsterminalToolStripMenuItem"
		Me.ZahlungsterminalToolStripMenuItem.Size = New System.Drawing.Size(359, 24)
		Me.ZahlungsterminalToolStripMenuItem.Text = "ZVT-Zahlungsterminal konfigurieren"
		'KüchendisplayFerndisplayToolStripMenuItem
		Me.KüchendisplayFerndisplayToolStripMenuItem.Name = "KüchendisplayFerndisplayToolStripMenuItem"
		Me.KüchendisplayFerndisplayToolStripMenuItem.Size = New System.Drawing.Size(359, 24)
		Me.KüchendisplayFerndisplayToolStripMenuItem.Text = "Küchendisplay / Ferndisplay"
		'ToolStripSeparator2
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(356, 6)
		'ToolStripMenuItem1
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(359, 24)
		Me.ToolStripMenuItem1.Text = "Garderobenkassen/Ticket Einstellungen"
		'KundenmonitorWerbemonitorToolStripMenuItem
		Me.KundenmonitorWerbemonitorToolStripMenuItem.Name = "KundenmonitorWerbemonitorToolStripMenuItem"
		Me.KundenmonitorWerbemonitorToolStripMenuItem.Size = New System.Drawing.Size(359, 24)
		Me.KundenmonitorWerbemonitorToolStripMenuItem.Text = "Kundenmonitor / Werbeanzeige"
		'BarcodescannerToolStripMenuItem
		Me.BarcodescannerToolStripMenuItem.Name = "BarcodescannerToolStripMenuItem"
		Me.BarcodescannerToolStripMenuItem.Size = New System.Drawing.Size(359, 24)
		Me.BarcodescannerToolStripMenuItem.Text = "Erweiterte Barcodes"
		'ToolStripSeparator4
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(356, 6)
		'GastroOnlineShopToolStripMenuItem1
		Me.GastroOnlineShopToolStripMenuItem1.Name = "GastroOnlineShopToolStripMenuItem1"
		Me.GastroOnlineShopToolStripMenuItem1.Size = New System.Drawing.Size(359, 24)
		Me.GastroOnlineShopToolStripMenuItem1.Text = "Gastro Online Shop (inkl. Webseite)"
		Me.GastroOnlineShopToolStripMenuItem1.Visible = False
		'ToolStripMenuItem2
		Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
		Me.ToolStripMenuItem2.Size = New System.Drawing.Size(359, 24)
		Me.ToolStripMenuItem2.Text = "Universeller Onlineshop Artikelexport (WIX, ...)"
		'LieferservicesmjamLieferserviceatToolStripMenuItem
		Me.LieferservicesmjamLieferserviceatToolStripMenuItem.Name = "LieferservicesmjamLieferserviceatToolStripMenuItem"
		Me.LieferservicesmjamLieferserviceatToolStripMenuItem.Size = New System.Drawing.Size(359, 24)
		Me.LieferservicesmjamLieferserviceatToolStripMenuItem.Text = "Lieferservices (online Plattformen)"
		'AuswertungenToolStripMenuItem
		Me.AuswertungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BedienerberichtToolStripMenuItem, Me.MitarbeiterBonierberichtToolStripMenuItem, Me.KundenumsatzauswertungToolStripMenuItem, Me.ArtikelgruppenberichtToolStripMenuItem, Me.MonatsKontrolllisteToolStripMenuItem, Me.ZahlarrberichtToolStripMenuItem, Me.GutscheinauswertungToolStripMenuItem})
		Me.AuswertungenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.AuswertungenToolStripMenuItem.Name = "AuswertungenToolStripMenuItem"
		Me.AuswertungenToolStripMenuItem.Size = New System.Drawing.Size(122, 23)
		Me.AuswertungenToolStripMenuItem.Text = "Weitere Berichte"
		'BedienerberichtToolStripMenuItem
		Me.BedienerberichtToolStripMenuItem.Name = "BedienerberichtToolStripMenuItem"
		Me.BedienerberichtToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
		Me.BedienerberichtToolStripMenuItem.Text = "Mitarbeiterbericht"
		'MitarbeiterBonierberichtToolStripMenuItem
		Me.MitarbeiterBonierberichtToolStripMenuItem.Name = "MitarbeiterBonierberichtToolStripMenuItem"
		Me.MitarbeiterBonierberichtToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
		Me.MitarbeiterBonierberichtToolStripMenuItem.Text = "Mitarbeiter Bonierbericht"
		'KundenumsatzauswertungToolStripMenuItem
		Me.KundenumsatzauswertungToolStripMenuItem.Name = "KundenumsatzauswertungToolStripMenuItem"
		Me.KundenumsatzauswertungToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
		Me.KundenumsatzauswertungToolStripMenuItem.Text = "Kundenumsatzauswertung"
		'ArtikelgruppenberichtToolStripMenuItem
		Me.ArtikelgruppenberichtToolStripMenuItem.Name = "ArtikelgruppenberichtToolStripMenuItem"
		Me.ArtikelgruppenberichtToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
		Me.ArtikelgruppenberichtToolStripMenuItem.Text = "Artikelgruppenbericht"
		'MonatsKontrolllisteToolStripMenuItem
		Me.MonatsKontrolllisteToolStripMenuItem.Name = "MonatsKontrolllisteToolStripMenuItem"
		Me.MonatsKontrolllisteToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
		Me.MonatsKontrolllisteToolStripMenuItem.Text = "Perioden Kontrollliste"
		'ZahlarrberichtToolStripMenuItem
		Me.ZahlarrberichtToolStripMenuItem.Name = "ZahlarrberichtToolStripMenuItem"
		Me.ZahlarrberichtToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
		Me.ZahlarrberichtToolStripMenuItem.Text = "Zahlartbericht"
		'GutscheinauswertungToolStripMenuItem
		Me.GutscheinauswertungToolStripMenuItem.Name = "GutscheinauswertungToolStripMenuItem"
		Me.GutscheinauswertungToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
		Me.GutscheinauswertungToolStripMenuItem.Text = "Gutscheinauswertung"
		'BelegnachdruckeToolStripMenuItem
		Me.BelegnachdruckeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RechnungNachdruckenToolStripMenuItem, Me.GutschriftErstellenToolStripMenuItem, Me.OffenePostenVerwaltungToolStripMenuItem, Me.ZahlenMitCodeToolStripMenuItem})
		Me.BelegnachdruckeToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.BelegnachdruckeToolStripMenuItem.Name = "BelegnachdruckeToolStripMenuItem"
		Me.BelegnachdruckeToolStripMenuItem.Size = New System.Drawing.Size(98, 23)
		Me.BelegnachdruckeToolStripMenuItem.Text = "Rechnungen"
		'RechnungNachdruckenToolStripMenuItem
		Me.RechnungNachdruckenToolStripMenuItem.Name = "RechnungNachdruckenToolStripMenuItem"
		Me.RechnungNachdruckenToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
		Me.RechnungNachdruckenToolStripMenuItem.Text = "Rechnung nachdrucken"
		'GutschriftErstellenToolStripMenuItem
		Me.GutschriftErstellenToolStripMenuItem.Name = "GutschriftErstellenToolStripMenuItem"
		Me.GutschriftErstellenToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
		Me.GutschriftErstellenToolStripMenuItem.Text = "Gutschrift oder Wiedervorlage erstellen"
		'OffenePostenVerwaltungToolStripMenuItem
		Me.OffenePostenVerwaltungToolStripMenuItem.Name = "OffenePostenVerwaltungToolStripMenuItem"
		Me.OffenePostenVerwaltungToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
		Me.OffenePostenVerwaltungToolStripMenuItem.Text = "Offene Posten Verwaltung"
		'ZahlenMitCodeToolStripMenuItem
		Me.ZahlenMitCodeToolStripMenuItem.Name = "ZahlenMitCodeToolStripMenuItem"
		Me.ZahlenMitCodeToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
		Me.ZahlenMitCodeToolStripMenuItem.Text = "Zahlen mit Code / Girocode"
		'BewegungsdatenToolStripMenuItem
		Me.BewegungsdatenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem, Me.ToolStripSeparator7, Me.TSEModulUndEFSTAKonfigurierenDToolStripMenuItem, Me.DEELSTERMeldungToolStripMenuItem, Me.ToolStripSeparator6, Me.EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem, Me.NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem})
		Me.BewegungsdatenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.BewegungsdatenToolStripMenuItem.Name = "BewegungsdatenToolStripMenuItem"
		Me.BewegungsdatenToolStripMenuItem.Size = New System.Drawing.Size(54, 23)
		Me.BewegungsdatenToolStripMenuItem.Text = "Fiskal"
		'DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem
		Me.DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem.Name = "DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem"
		Me.DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem.Size = New System.Drawing.Size(244, 24)
		Me.DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem.Text = "Datenexport, Finanzexport"
		'ToolStripSeparator7
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		Me.ToolStripSeparator7.Size = New System.Drawing.Size(241, 6)
		'TSEModulUndEFSTAKonfigurierenDToolStripMenuItem
		Me.TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.Name = "TSEModulUndEFSTAKonfigurierenDToolStripMenuItem"
		Me.TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.Size = New System.Drawing.Size(244, 24)
		Me.TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.Text = "DE - TSE Modul"
		'ToolStripSeparator6
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(241, 6)
		'EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem
		Me.EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.Name = "EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem"
		Me.EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.Size = New System.Drawing.Size(244, 24)
		Me.EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.Text = "AT - TSE Modul"
		'NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem
		Me.NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.Name = "NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem"
		Me.NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.Size = New System.Drawing.Size(244, 24)
		Me.NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.Text = "AT - Nullbeleg, Jahresbeleg"
		'SonderfunktionenToolStripMenuItem
		Me.SonderfunktionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KassenbuchToolStripMenuItem, Me.TischEntsperrenToolStripMenuItem, Me.GeplantePreiseEinspielenToolStripMenuItem, Me.ToolStripMenuItem4, Me.InternesLogfileEreignisprotokollToolStripMenuItem, Me.ToolStripSeparator9, Me.BFImportToolStripMenuItem})
		Me.SonderfunktionenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.SonderfunktionenToolStripMenuItem.Name = "SonderfunktionenToolStripMenuItem"
		Me.SonderfunktionenToolStripMenuItem.Size = New System.Drawing.Size(132, 23)
		Me.SonderfunktionenToolStripMenuItem.Text = "Sonderfunktionen"
		'KassenbuchToolStripMenuItem
		Me.KassenbuchToolStripMenuItem.Name = "KassenbuchToolStripMenuItem"
		Me.KassenbuchToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
		Me.KassenbuchToolStripMenuItem.Text = "Kassenbuch"
		'TischEntsperrenToolStripMenuItem
		Me.TischEntsperrenToolStripMenuItem.Name = "TischEntsperrenToolStripMenuItem"
		Me.TischEntsperrenToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
		Me.TischEntsperrenToolStripMenuItem.Text = "Sicherheitssperre bei Buchungen aufheben"
		'GeplantePreiseEinspielenToolStripMenuItem
		Me.GeplantePreiseEinspielenToolStripMenuItem.Name = "GeplantePreiseEinspielenToolStripMenuItem"
		Me.GeplantePreiseEinspielenToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
		Me.GeplantePreiseEinspielenToolStripMenuItem.Text = "Geplante Preise aktivieren"
		'ToolStripMenuItem4
		Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
		Me.ToolStripMenuItem4.Size = New System.Drawing.Size(341, 24)
		Me.ToolStripMenuItem4.Text = "Archive verwalten"
		'InternesLogfileEreignisprotokollToolStripMenuItem
		Me.InternesLogfileEreignisprotokollToolStripMenuItem.Name = "InternesLogfileEreignisprotokollToolStripMenuItem"
		Me.InternesLogfileEreignisprotokollToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
		Me.InternesLogfileEreignisprotokollToolStripMenuItem.Text = "Internes Logfile / Ereignisprotokoll"
		'ToolStripSeparator9
		Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
		Me.ToolStripSeparator9.Size = New System.Drawing.Size(338, 6)
		'BFImportToolStripMenuItem
		Me.BFImportToolStripMenuItem.Name = "BFImportToolStripMenuItem"
		Me.BFImportToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
		Me.BFImportToolStripMenuItem.Text = "Import aus TorleVia FlexX"
		'HilfeToolStripMenuItem
		Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineHandbuchToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.FernwartungToolStripMenuItem, Me.FernwartungRESETneueAnydeskIDToolStripMenuItem, Me.SeriennummerÄndernToolStripMenuItem, Me.LizenzverlängerungSofortAbholenToolStripMenuItem, Me.USBGeräteInformationToolStripMenuItem, Me.OnlineToolStripMenuItem})
		Me.HilfeToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
		Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(49, 23)
		Me.HilfeToolStripMenuItem.Text = "Hilfe"
		'OnlineHandbuchToolStripMenuItem
		Me.OnlineHandbuchToolStripMenuItem.Name = "OnlineHandbuchToolStripMenuItem"
		Me.OnlineHandbuchToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
		Me.OnlineHandbuchToolStripMenuItem.Text = "Online Handbuch"
		'UpdateToolStripMenuItem
		Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
		Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
		Me.UpdateToolStripMenuItem.Text = "Programmupdate"
		'FernwartungToolStripMenuItem
		Me.FernwartungToolStripMenuItem.Name = "FernwartungToolStripMenuItem"
		Me.FernwartungToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
		Me.FernwartungToolStripMenuItem.Text = "Fernwartung (Anydesk)"
		'FernwartungRESETneueAnydeskIDToolStripMenuItem
		Me.FernwartungRESETneueAnydeskIDToolStripMenuItem.Name = "FernwartungRESETneueAnydeskIDToolStripMenuItem"
		Me.FernwartungRESETneueAnydeskIDToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
		Me.FernwartungRESETneueAnydeskIDToolStripMenuItem.Text = "Fernwartung (Anydesk mit neuer ID)"
		'SeriennummerÄndernToolStripMenuItem
		Me.SeriennummerÄndernToolStripMenuItem.Name = "SeriennummerÄndernToolStripMenuItem"
		Me.SeriennummerÄndernToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
		Me.SeriennummerÄndernToolStripMenuItem.Text = "Lizenz verwalten"
		'LizenzverlängerungSofortAbholenToolStripMenuItem
		Me.LizenzverlängerungSofortAbholenToolStripMenuItem.Name = "LizenzverlängerungSofortAbholenToolStripMenuItem"
		Me.LizenzverlängerungSofortAbholenToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
		Me.LizenzverlängerungSofortAbholenToolStripMenuItem.Text = "Lizenzverlängerung sofort abholen"
		'USBGeräteInformationToolStripMenuItem
		Me.USBGeräteInformationToolStripMenuItem.Name = "USBGeräteInformationToolStripMenuItem"
		Me.USBGeräteInformationToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
		Me.USBGeräteInformationToolStripMenuItem.Text = "USB-Geräte Information"
		'OnlineToolStripMenuItem
		Me.OnlineToolStripMenuItem.Name = "OnlineToolStripMenuItem"
		Me.OnlineToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
		Me.OnlineToolStripMenuItem.Text = "Online Kundencenter (Lizenzverwaltung)"
		'btn_Touchscreentasten
		Me.btn_Touchscreentasten.BackColor = System.Drawing.Color.GreenYellow
		Me.btn_Touchscreentasten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Touchscreentasten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Touchscreentasten.ForeColor = System.Drawing.Color.Black
		Me.btn_Touchscreentasten.Location = New System.Drawing.Point(360, 122)
		Me.btn_Touchscreentasten.Name = "btn_Touchscreentasten"
		Me.btn_Touchscreentasten.Size = New System.Drawing.Size(287, 35)
		Me.btn_Touchscreentasten.TabIndex = 7
		Me.btn_Touchscreentasten.Text = "Touchtastenkonfiguration Kasse"
		Me.btn_Touchscreentasten.UseVisualStyleBackColor = False
		'btn_Artikelstamm
		Me.btn_Artikelstamm.BackColor = System.Drawing.Color.GreenYellow
		Me.btn_Artikelstamm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Artikelstamm.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Artikelstamm.ForeColor = System.Drawing.Color.Black
		Me.btn_Artikelstamm.Location = New System.Drawing.Point(360, 81)
		Me.btn_Artikelstamm.Name = "btn_Artikelstamm"
		Me.btn_Artikelstamm.Size = New System.Drawing.Size(287, 35)
		Me.btn_Artikelstamm.TabIndex = 6
		Me.btn_Artikelstamm.Text = "Artikelstamm bearbeiten"
		Me.btn_Artikelstamm.UseVisualStyleBackColor = False
		'btn_Zahlarten
		Me.btn_Zahlarten.BackColor = System.Drawing.Color.White
		Me.btn_Zahlarten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Zahlarten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Zahlarten.Location = New System.Drawing.Point(694, 204)
		Me.btn_Zahlarten.Name = "btn_Zahlarten"
		Me.btn_Zahlarten.Size = New System.Drawing.Size(287, 35)
		Me.btn_Zahlarten.TabIndex = 15
		Me.btn_Zahlarten.Text = "Zahlungsarten"
		Me.btn_Zahlarten.UseVisualStyleBackColor = False
		'btn_TouchscreentastenPDA
		Me.btn_TouchscreentastenPDA.BackColor = System.Drawing.Color.White
		Me.btn_TouchscreentastenPDA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_TouchscreentastenPDA.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_TouchscreentastenPDA.Location = New System.Drawing.Point(361, 286)
		Me.btn_TouchscreentastenPDA.Name = "btn_TouchscreentastenPDA"
		Me.btn_TouchscreentastenPDA.Size = New System.Drawing.Size(188, 35)
		Me.btn_TouchscreentastenPDA.TabIndex = 10
		Me.btn_TouchscreentastenPDA.Text = "Touchtasten"
		Me.btn_TouchscreentastenPDA.UseVisualStyleBackColor = False
		'OpenFileDialog1
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		'Panel_Sicherung
		Me.Panel_Sicherung.BackColor = System.Drawing.Color.White
		Me.Panel_Sicherung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel_Sicherung.Controls.Add(Me.lbl_Sicherungstext)
		Me.Panel_Sicherung.Controls.Add(Me.Label2)
		Me.Panel_Sicherung.Controls.Add(Me.ProgressBar_Sicherung)
		Me.Panel_Sicherung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Panel_Sicherung.Location = New System.Drawing.Point(1194, 38)
		Me.Panel_Sicherung.Name = "Panel_Sicherung"
		Me.Panel_Sicherung.Size = New System.Drawing.Size(540, 148)
		Me.Panel_Sicherung.TabIndex = 30
		Me.Panel_Sicherung.Visible = False
		'lbl_Sicherungstext
		Me.lbl_Sicherungstext.Location = New System.Drawing.Point(11, 91)
		Me.lbl_Sicherungstext.Name = "lbl_Sicherungstext"
		Me.lbl_Sicherungstext.Size = New System.Drawing.Size(512, 53)
		Me.lbl_Sicherungstext.TabIndex = 13
		Me.lbl_Sicherungstext.Text = "Überprüfe freien Speicherplatz ..."
		Me.lbl_Sicherungstext.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'Label2
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
		Me.Label2.Location = New System.Drawing.Point(11, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(406, 28)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "Datensicherung wird durchgeführt ..."
		'ProgressBar_Sicherung
		Me.ProgressBar_Sicherung.Location = New System.Drawing.Point(11, 61)
		Me.ProgressBar_Sicherung.Name = "ProgressBar_Sicherung"
		Me.ProgressBar_Sicherung.Size = New System.Drawing.Size(512, 24)
		Me.ProgressBar_Sicherung.TabIndex = 0
		'PrintDialog1
		Me.PrintDialog1.UseEXDialog = True
		'Label8
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(721, 48)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(162, 28)
		Me.Label8.TabIndex = 181
		Me.Label8.Text = "Konfiguration"
		'Label3
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(387, 251)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(162, 28)
		Me.Label3.TabIndex = 184
		Me.Label3.Text = "Mobile Geräte"
		'Label5
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(44, 48)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(99, 28)
		Me.Label5.TabIndex = 186
		Me.Label5.Text = "Berichte"
		'Label9
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(386, 48)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(149, 28)
		Me.Label9.TabIndex = 189
		Me.Label9.Text = "Stammdaten"
		'Chart_BackofficeUnten
		Me.Chart_BackofficeUnten.BorderSkin.BorderColor = System.Drawing.Color.DarkRed
		ChartArea1.Name = "ChartArea1"
		Me.Chart_BackofficeUnten.ChartAreas.Add(ChartArea1)
		Me.Chart_BackofficeUnten.ContextMenuStrip = Me.ContextMenuStrip_Tastatur
		Legend1.Name = "Legend1"
		Me.Chart_BackofficeUnten.Legends.Add(Legend1)
		Me.Chart_BackofficeUnten.Location = New System.Drawing.Point(0, 375)
		Me.Chart_BackofficeUnten.Name = "Chart_BackofficeUnten"
		Me.Chart_BackofficeUnten.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.GreenYellow, System.Drawing.Color.Tomato, System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer)), System.Drawing.Color.Goldenrod, System.Drawing.Color.Gray}
		Series1.ChartArea = "ChartArea1"
		Series1.Legend = "Legend1"
		Series1.Name = "Series1"
		Me.Chart_BackofficeUnten.Series.Add(Series1)
		Me.Chart_BackofficeUnten.Size = New System.Drawing.Size(1008, 297)
		Me.Chart_BackofficeUnten.TabIndex = 47
		Me.Chart_BackofficeUnten.Text = "Umsatzübersicht"
		Me.Chart_BackofficeUnten.Visible = False
		'ContextMenuStrip_Tastatur
		Me.ContextMenuStrip_Tastatur.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnScreenTastaturStartenToolStripMenuItem})
		Me.ContextMenuStrip_Tastatur.Name = "ContextMenuStrip_Tastatur"
		Me.ContextMenuStrip_Tastatur.Size = New System.Drawing.Size(243, 28)
		'OnScreenTastaturStartenToolStripMenuItem
		Me.OnScreenTastaturStartenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.OnScreenTastaturStartenToolStripMenuItem.Name = "OnScreenTastaturStartenToolStripMenuItem"
		Me.OnScreenTastaturStartenToolStripMenuItem.Size = New System.Drawing.Size(242, 24)
		Me.OnScreenTastaturStartenToolStripMenuItem.Text = "On Screen Tastatur starten"
		'lbl_firmenuebersichttitel
		Me.lbl_firmenuebersichttitel.AutoSize = True
		Me.lbl_firmenuebersichttitel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_firmenuebersichttitel.Location = New System.Drawing.Point(8, 4)
		Me.lbl_firmenuebersichttitel.Name = "lbl_firmenuebersichttitel"
		Me.lbl_firmenuebersichttitel.Size = New System.Drawing.Size(146, 19)
		Me.lbl_firmenuebersichttitel.TabIndex = 205
		Me.lbl_firmenuebersichttitel.Text = "Artikelstatistik heute"
		'Panel1
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Controls.Add(Me.Label_AuswertungsErloes)
		Me.Panel1.Controls.Add(Me.Label_AuswertungsUmsatz)
		Me.Panel1.Controls.Add(Me.Label6)
		Me.Panel1.Controls.Add(Me.Label4)
		Me.Panel1.Controls.Add(Me.lbl_firmenuebersichttitel)
		Me.Panel1.Controls.Add(Me.PictureBox_ChartAktualisieren)
		Me.Panel1.Location = New System.Drawing.Point(782, 386)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(199, 82)
		Me.Panel1.TabIndex = 207
		'Label_AuswertungsErloes
		Me.Label_AuswertungsErloes.BackColor = System.Drawing.Color.OrangeRed
		Me.Label_AuswertungsErloes.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Label_AuswertungsErloes.ForeColor = System.Drawing.Color.White
		Me.Label_AuswertungsErloes.Location = New System.Drawing.Point(119, 54)
		Me.Label_AuswertungsErloes.Name = "Label_AuswertungsErloes"
		Me.Label_AuswertungsErloes.Size = New System.Drawing.Size(69, 19)
		Me.Label_AuswertungsErloes.TabIndex = 209
		Me.Label_AuswertungsErloes.Text = "99.999,99"
		Me.Label_AuswertungsErloes.TextAlign = System.Drawing.ContentAlignment.TopRight
		'Label_AuswertungsUmsatz
		Me.Label_AuswertungsUmsatz.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Label_AuswertungsUmsatz.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Label_AuswertungsUmsatz.ForeColor = System.Drawing.Color.White
		Me.Label_AuswertungsUmsatz.Location = New System.Drawing.Point(119, 30)
		Me.Label_AuswertungsUmsatz.Name = "Label_AuswertungsUmsatz"
		Me.Label_AuswertungsUmsatz.Size = New System.Drawing.Size(69, 19)
		Me.Label_AuswertungsUmsatz.TabIndex = 208
		Me.Label_AuswertungsUmsatz.Text = "99.999,99"
		Me.Label_AuswertungsUmsatz.TextAlign = System.Drawing.ContentAlignment.TopRight
		'Label6
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Label6.Location = New System.Drawing.Point(8, 54)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(88, 19)
		Me.Label6.TabIndex = 207
		Me.Label6.Text = "Gesamterlös:"
		'Label4
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Label4.Location = New System.Drawing.Point(8, 30)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(103, 19)
		Me.Label4.TabIndex = 206
		Me.Label4.Text = "Gesamtumsatz:"
		'PictureBox_ChartAktualisieren
		Me.PictureBox_ChartAktualisieren.Image = My.Resources.Resources.aktualisieren
		Me.PictureBox_ChartAktualisieren.Location = New System.Drawing.Point(170, 4)
		Me.PictureBox_ChartAktualisieren.Name = "PictureBox_ChartAktualisieren"
		Me.PictureBox_ChartAktualisieren.Size = New System.Drawing.Size(18, 18)
		Me.PictureBox_ChartAktualisieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox_ChartAktualisieren.TabIndex = 204
		Me.PictureBox_ChartAktualisieren.TabStop = False
		'Label_NochNichtsGebucht
		Me.Label_NochNichtsGebucht.AutoSize = True
		Me.Label_NochNichtsGebucht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Label_NochNichtsGebucht.Location = New System.Drawing.Point(357, 499)
		Me.Label_NochNichtsGebucht.Name = "Label_NochNichtsGebucht"
		Me.Label_NochNichtsGebucht.Size = New System.Drawing.Size(269, 19)
		Me.Label_NochNichtsGebucht.TabIndex = 208
		Me.Label_NochNichtsGebucht.Text = "Heute wurden noch keine Artikel gebucht!"
		'Label1
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(40, 291)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(157, 28)
		Me.Label1.TabIndex = 211
		Me.Label1.Text = "Zeiterfassung"
		'PictureBox3
		Me.PictureBox3.Image = My.Resources.Resources.uhrschwarz12
		Me.PictureBox3.Location = New System.Drawing.Point(22, 298)
		Me.PictureBox3.Name = "PictureBox3"
		Me.PictureBox3.Size = New System.Drawing.Size(12, 12)
		Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox3.TabIndex = 212
		Me.PictureBox3.TabStop = False
		'Button_Zahlartbericht
		Me.Button_Zahlartbericht.BackColor = System.Drawing.Color.White
		Me.Button_Zahlartbericht.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button_Zahlartbericht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Button_Zahlartbericht.Image = My.Resources.Resources.pdf16
		Me.Button_Zahlartbericht.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Button_Zahlartbericht.Location = New System.Drawing.Point(22, 204)
		Me.Button_Zahlartbericht.Name = "Button_Zahlartbericht"
		Me.Button_Zahlartbericht.Size = New System.Drawing.Size(287, 35)
		Me.Button_Zahlartbericht.TabIndex = 210
		Me.Button_Zahlartbericht.Text = " Zahlartbericht"
		Me.Button_Zahlartbericht.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.Button_Zahlartbericht.UseVisualStyleBackColor = False
		'Button_Zeiterfassungauswertung
		Me.Button_Zeiterfassungauswertung.BackColor = System.Drawing.Color.White
		Me.Button_Zeiterfassungauswertung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button_Zeiterfassungauswertung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Button_Zeiterfassungauswertung.Image = My.Resources.Resources.uhrschwarz12
		Me.Button_Zeiterfassungauswertung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Button_Zeiterfassungauswertung.Location = New System.Drawing.Point(22, 327)
		Me.Button_Zeiterfassungauswertung.Name = "Button_Zeiterfassungauswertung"
		Me.Button_Zeiterfassungauswertung.Size = New System.Drawing.Size(287, 35)
		Me.Button_Zeiterfassungauswertung.TabIndex = 209
		Me.Button_Zeiterfassungauswertung.Text = " Zeiterfassung Auswertung"
		Me.Button_Zeiterfassungauswertung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.Button_Zeiterfassungauswertung.UseVisualStyleBackColor = False
		'Button_MehrAuswertungen
		Me.Button_MehrAuswertungen.BackColor = System.Drawing.Color.White
		Me.Button_MehrAuswertungen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button_MehrAuswertungen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.Button_MehrAuswertungen.Image = My.Resources.Resources.charticon
		Me.Button_MehrAuswertungen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Button_MehrAuswertungen.Location = New System.Drawing.Point(22, 245)
		Me.Button_MehrAuswertungen.Name = "Button_MehrAuswertungen"
		Me.Button_MehrAuswertungen.Size = New System.Drawing.Size(287, 35)
		Me.Button_MehrAuswertungen.TabIndex = 5
		Me.Button_MehrAuswertungen.Text = " Grafische Umsatzauswertungen"
		Me.Button_MehrAuswertungen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.Button_MehrAuswertungen.UseVisualStyleBackColor = False
		'PictureBox6
		Me.PictureBox6.Image = My.Resources.Resources.zahnrad
		Me.PictureBox6.Location = New System.Drawing.Point(360, 256)
		Me.PictureBox6.Name = "PictureBox6"
		Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox6.TabIndex = 201
		Me.PictureBox6.TabStop = False
		'PictureBox2
		Me.PictureBox2.Image = My.Resources.Resources.PDAAktiv
		Me.PictureBox2.Location = New System.Drawing.Point(555, 285)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(93, 77)
		Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.PictureBox2.TabIndex = 200
		Me.PictureBox2.TabStop = False
		'PictureBox5
		Me.PictureBox5.Image = My.Resources.Resources.foldericon
		Me.PictureBox5.Location = New System.Drawing.Point(360, 53)
		Me.PictureBox5.Name = "PictureBox5"
		Me.PictureBox5.Size = New System.Drawing.Size(20, 16)
		Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox5.TabIndex = 196
		Me.PictureBox5.TabStop = False
		'PictureBox4
		Me.PictureBox4.Image = My.Resources.Resources.pdficon16
		Me.PictureBox4.Location = New System.Drawing.Point(22, 49)
		Me.PictureBox4.Name = "PictureBox4"
		Me.PictureBox4.Size = New System.Drawing.Size(16, 23)
		Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox4.TabIndex = 195
		Me.PictureBox4.TabStop = False
		'PictureBox1
		Me.PictureBox1.Image = My.Resources.Resources.zahnrad
		Me.PictureBox1.Location = New System.Drawing.Point(695, 52)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox1.TabIndex = 192
		Me.PictureBox1.TabStop = False
		'pic_bonitflexX
		Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
		Me.pic_bonitflexX.Location = New System.Drawing.Point(22, 675)
		Me.pic_bonitflexX.Name = "pic_bonitflexX"
		Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
		Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.pic_bonitflexX.TabIndex = 182
		Me.pic_bonitflexX.TabStop = False
		'btn_Tagesabschluss
		Me.btn_Tagesabschluss.BackColor = System.Drawing.Color.GreenYellow
		Me.btn_Tagesabschluss.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Tagesabschluss.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Tagesabschluss.ForeColor = System.Drawing.Color.Black
		Me.btn_Tagesabschluss.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
		Me.btn_Tagesabschluss.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_Tagesabschluss.Location = New System.Drawing.Point(22, 81)
		Me.btn_Tagesabschluss.Name = "btn_Tagesabschluss"
		Me.btn_Tagesabschluss.Size = New System.Drawing.Size(287, 35)
		Me.btn_Tagesabschluss.TabIndex = 1
		Me.btn_Tagesabschluss.Text = " Tagesbericht X/Z"
		Me.btn_Tagesabschluss.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_Tagesabschluss.UseVisualStyleBackColor = False
		'btn_ErweiterteBelegsuche
		Me.btn_ErweiterteBelegsuche.BackColor = System.Drawing.Color.White
		Me.btn_ErweiterteBelegsuche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_ErweiterteBelegsuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_ErweiterteBelegsuche.ForeColor = System.Drawing.Color.Black
		Me.btn_ErweiterteBelegsuche.Image = My.Resources.Resources.lupegross
		Me.btn_ErweiterteBelegsuche.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_ErweiterteBelegsuche.Location = New System.Drawing.Point(22, 122)
		Me.btn_ErweiterteBelegsuche.Name = "btn_ErweiterteBelegsuche"
		Me.btn_ErweiterteBelegsuche.Size = New System.Drawing.Size(287, 35)
		Me.btn_ErweiterteBelegsuche.TabIndex = 4
		Me.btn_ErweiterteBelegsuche.Text = " Erweiterte Belegsuche / Berichte"
		Me.btn_ErweiterteBelegsuche.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_ErweiterteBelegsuche.UseVisualStyleBackColor = False
		'btn_aenderungsprotokoll
		Me.btn_aenderungsprotokoll.BackColor = System.Drawing.Color.White
		Me.btn_aenderungsprotokoll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_aenderungsprotokoll.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_aenderungsprotokoll.Image = My.Resources.Resources.aktualisieren
		Me.btn_aenderungsprotokoll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_aenderungsprotokoll.Location = New System.Drawing.Point(22, 163)
		Me.btn_aenderungsprotokoll.Name = "btn_aenderungsprotokoll"
		Me.btn_aenderungsprotokoll.Size = New System.Drawing.Size(287, 35)
		Me.btn_aenderungsprotokoll.TabIndex = 3
		Me.btn_aenderungsprotokoll.Text = " Änderungsprotokoll"
		Me.btn_aenderungsprotokoll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_aenderungsprotokoll.UseVisualStyleBackColor = False
		'btn_PDATischplan
		Me.btn_PDATischplan.BackColor = System.Drawing.Color.White
		Me.btn_PDATischplan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_PDATischplan.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_PDATischplan.Image = My.Resources.Resources.foto
		Me.btn_PDATischplan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_PDATischplan.Location = New System.Drawing.Point(361, 327)
		Me.btn_PDATischplan.Name = "btn_PDATischplan"
		Me.btn_PDATischplan.Size = New System.Drawing.Size(188, 35)
		Me.btn_PDATischplan.TabIndex = 11
		Me.btn_PDATischplan.Text = " Grafischer Tischplan"
		Me.btn_PDATischplan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_PDATischplan.UseVisualStyleBackColor = False
		'btn_grafischerTischplan
		Me.btn_grafischerTischplan.BackColor = System.Drawing.Color.White
		Me.btn_grafischerTischplan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_grafischerTischplan.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_grafischerTischplan.Image = My.Resources.Resources.foto
		Me.btn_grafischerTischplan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_grafischerTischplan.Location = New System.Drawing.Point(361, 163)
		Me.btn_grafischerTischplan.Name = "btn_grafischerTischplan"
		Me.btn_grafischerTischplan.Size = New System.Drawing.Size(287, 35)
		Me.btn_grafischerTischplan.TabIndex = 8
		Me.btn_grafischerTischplan.Text = " Grafischer Tischplan Kasse"
		Me.btn_grafischerTischplan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_grafischerTischplan.UseVisualStyleBackColor = False
		'btn_Kundendaten
		Me.btn_Kundendaten.BackColor = System.Drawing.Color.White
		Me.btn_Kundendaten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Kundendaten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Kundendaten.ForeColor = System.Drawing.Color.Black
		Me.btn_Kundendaten.Image = My.Resources.Resources.fernwartung_icon4
		Me.btn_Kundendaten.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_Kundendaten.Location = New System.Drawing.Point(361, 204)
		Me.btn_Kundendaten.Name = "btn_Kundendaten"
		Me.btn_Kundendaten.Size = New System.Drawing.Size(287, 35)
		Me.btn_Kundendaten.TabIndex = 9
		Me.btn_Kundendaten.Text = " Kundenverwaltung"
		Me.btn_Kundendaten.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_Kundendaten.UseVisualStyleBackColor = False
		'btn_Tische
		Me.btn_Tische.BackColor = System.Drawing.Color.White
		Me.btn_Tische.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Tische.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Tische.Image = My.Resources.Resources.TischDunkel16
		Me.btn_Tische.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_Tische.Location = New System.Drawing.Point(694, 327)
		Me.btn_Tische.Name = "btn_Tische"
		Me.btn_Tische.Size = New System.Drawing.Size(287, 35)
		Me.btn_Tische.TabIndex = 18
		Me.btn_Tische.Text = " Tischkonfiguration"
		Me.btn_Tische.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_Tische.UseVisualStyleBackColor = False
		'btn_Druckerkonfiguration
		Me.btn_Druckerkonfiguration.BackColor = System.Drawing.Color.White
		Me.btn_Druckerkonfiguration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Druckerkonfiguration.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Druckerkonfiguration.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
		Me.btn_Druckerkonfiguration.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_Druckerkonfiguration.Location = New System.Drawing.Point(694, 122)
		Me.btn_Druckerkonfiguration.Name = "btn_Druckerkonfiguration"
		Me.btn_Druckerkonfiguration.Size = New System.Drawing.Size(287, 35)
		Me.btn_Druckerkonfiguration.TabIndex = 13
		Me.btn_Druckerkonfiguration.Text = " Druckersetup / interne Bons"
		Me.btn_Druckerkonfiguration.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_Druckerkonfiguration.UseVisualStyleBackColor = False
		'btn_Preisebenen
		Me.btn_Preisebenen.BackColor = System.Drawing.Color.White
		Me.btn_Preisebenen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Preisebenen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Preisebenen.Image = My.Resources.Resources.uhrschwarz12
		Me.btn_Preisebenen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_Preisebenen.Location = New System.Drawing.Point(694, 286)
		Me.btn_Preisebenen.Name = "btn_Preisebenen"
		Me.btn_Preisebenen.Size = New System.Drawing.Size(287, 35)
		Me.btn_Preisebenen.TabIndex = 17
		Me.btn_Preisebenen.Text = " Preisebenen / HappyHour"
		Me.btn_Preisebenen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_Preisebenen.UseVisualStyleBackColor = False
		'btn_Rechnungslayout
		Me.btn_Rechnungslayout.BackColor = System.Drawing.Color.White
		Me.btn_Rechnungslayout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Rechnungslayout.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_Rechnungslayout.Image = My.Resources.Resources.pdficon16
		Me.btn_Rechnungslayout.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_Rechnungslayout.Location = New System.Drawing.Point(694, 163)
		Me.btn_Rechnungslayout.Name = "btn_Rechnungslayout"
		Me.btn_Rechnungslayout.Size = New System.Drawing.Size(287, 35)
		Me.btn_Rechnungslayout.TabIndex = 14
		Me.btn_Rechnungslayout.Text = " Rechnungslayout"
		Me.btn_Rechnungslayout.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_Rechnungslayout.UseVisualStyleBackColor = False
		'btn_benutzer
		Me.btn_benutzer.BackColor = System.Drawing.Color.White
		Me.btn_benutzer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_benutzer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_benutzer.Image = My.Resources.Resources.fernwartung_icon4
		Me.btn_benutzer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_benutzer.Location = New System.Drawing.Point(694, 245)
		Me.btn_benutzer.Name = "btn_benutzer"
		Me.btn_benutzer.Size = New System.Drawing.Size(287, 35)
		Me.btn_benutzer.TabIndex = 16
		Me.btn_benutzer.Text = " Benutzerverwaltung"
		Me.btn_benutzer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_benutzer.UseVisualStyleBackColor = False
		'btn_System
		Me.btn_System.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.btn_System.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_System.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
		Me.btn_System.ForeColor = System.Drawing.Color.White
		Me.btn_System.Image = My.Resources.Resources.zahnrad_invertiert
		Me.btn_System.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_System.Location = New System.Drawing.Point(694, 81)
		Me.btn_System.Name = "btn_System"
		Me.btn_System.Size = New System.Drawing.Size(287, 35)
		Me.btn_System.TabIndex = 12
		Me.btn_System.Text = " Systemeinstellungen"
		Me.btn_System.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btn_System.UseVisualStyleBackColor = False
		'DEELSTERMeldungToolStripMenuItem
		Me.DEELSTERMeldungToolStripMenuItem.Name = "DEELSTERMeldungToolStripMenuItem"
		Me.DEELSTERMeldungToolStripMenuItem.Size = New System.Drawing.Size(244, 24)
		Me.DEELSTERMeldungToolStripMenuItem.Text = "DE - ELSTER Meldung"
		'frm_backoffice
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(1008, 729)
		Me.ContextMenuStrip = Me.ContextMenuStrip_Tastatur
		Me.Controls.Add(Me.PictureBox3)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Button_Zahlartbericht)
		Me.Controls.Add(Me.Button_Zeiterfassungauswertung)
		Me.Controls.Add(Me.Button_MehrAuswertungen)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.Chart_BackofficeUnten)
		Me.Controls.Add(Me.PictureBox6)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.PictureBox5)
		Me.Controls.Add(Me.PictureBox4)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.pic_bonitflexX)
		Me.Controls.Add(Me.btn_Tagesabschluss)
		Me.Controls.Add(Me.btn_ErweiterteBelegsuche)
		Me.Controls.Add(Me.btn_aenderungsprotokoll)
		Me.Controls.Add(Me.btn_PDATischplan)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.btn_grafischerTischplan)
		Me.Controls.Add(Me.btn_Kundendaten)
		Me.Controls.Add(Me.btn_Touchscreentasten)
		Me.Controls.Add(Me.btn_TouchscreentastenPDA)
		Me.Controls.Add(Me.btn_Tische)
		Me.Controls.Add(Me.Panel_Sicherung)
		Me.Controls.Add(Me.btn_Druckerkonfiguration)
		Me.Controls.Add(Me.btn_Preisebenen)
		Me.Controls.Add(Me.btn_Rechnungslayout)
		Me.Controls.Add(Me.btn_benutzer)
		Me.Controls.Add(Me.btn_Zahlarten)
		Me.Controls.Add(Me.MenuStrip1)
		Me.Controls.Add(Me.btn_System)
		Me.Controls.Add(Me.btn_Artikelstamm)
		Me.Controls.Add(Me.Label_NochNichtsGebucht)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.HelpButton = True
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MainMenuStrip = Me.MenuStrip1
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(1024, 768)
		Me.Name = "frm_backoffice"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "TorleVia FlexX PRO - Backoffice / Administration"
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.Panel_Sicherung.ResumeLayout(False)
		Me.Panel_Sicherung.PerformLayout()
		CType(Me.Chart_BackofficeUnten, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuStrip_Tastatur.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		CType(Me.PictureBox_ChartAktualisieren, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
