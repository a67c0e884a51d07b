' Backs the back-office window. On load it writes the licence state into the title bar, fills a
' chart for the current day, switches four fiscal menu items on or off from the settings, and
' warns when the printer configuration needs attention. Buttons hide this form while they open
' other forms modally, then show it again. GetSize walks a folder tree recursively and adds every
' file length to the shared field SpeicherMenge.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.IO
Partial Public Class frm_backoffice
    Inherits System.Windows.Forms.Form

#Region "Eventhandling / Timer"

    ''' <summary>
    ''' Cancelling the event stops the default help-button behaviour, so only the help for this
    ''' form's name is shown.
    ''' </summary>
    Private Sub frm_backoffice_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        e.Cancel = True
        mdl_Hauptmodul.ZeigeHilfe(Name)

        Cursor = Cursors.Default
    End Sub

    Private Sub frm_backoffice_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Alt+F4 is marked as handled.
        If e.KeyCode = Keys.F4 And e.Alt = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub frm_backoffice_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' When the dual-display form is visible, this form is moved to the left screen edge.
        If frm_Dualdisplay.Visible = True Then
            Left = 0
        End If

        Cursor = Cursors.WaitCursor

        ZeigeLizenzStatus()

        ' The range runs from 00:00:00 to 23:59:59 of the current date, so the chart covers the
        ' whole of today.
        ZeigeArtikelChart(Chart_BackofficeUnten, Now.ToString("dd.MM.yyyy 00:00:00"), Now.ToString("dd.MM.yyyy 23:59:59"), 7, Label_AuswertungsUmsatz, Label_AuswertungsErloes, "Umsaetze.bfp")

        Cursor = Cursors.Default
        'Anzeige Leistungskennzahlen neu laden...


        If My.Settings.EFSTA_active = True Then
            ' Three cases. If EFSTA_active is on and EFSTA_Land is 2, the TSE and ELSTER items are
            ' enabled and the other two are disabled. If it is on with any other country, those
            ' settings are reversed. If it is off, the TSE and 2016 configuration items are
            ' enabled and the ELSTER and receipt-printing items are disabled.
            If My.Settings.EFSTA_Land = 2 Then
                'alle aktivierenund ungültigmachen
                TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.Enabled = True
                DEELSTERMeldungToolStripMenuItem.Enabled = True

                EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.Enabled = False
                NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.Enabled = False


            Else
                'EFSTA Menüs nach Ländern aktiv einblenden
                TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.Enabled = False
                DEELSTERMeldungToolStripMenuItem.Enabled = False

                EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.Enabled = True
                NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.Enabled = True
            End If

        Else
            TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.Enabled = True
            DEELSTERMeldungToolStripMenuItem.Enabled = False

            EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.Enabled = True
            NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.Enabled = False
        End If

        ' The check result only triggers a notice; loading carries on either way.
        If frm_drucker.PruefeAufNeueDrucker = True Then
            MessageboxSelf("Die Druckerkonfiguration hat sich geändert oder wurde noch nicht definiert." & vbNewLine & vbNewLine & "Rufen Sie den Punkt 'Druckersetup und internes Bonlayout' auf und konfigurieren Sie Ihre Drucker!", "Druckerkonfiguration", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

    End Sub

#End Region

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub ManagerBeendenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ManagerBeendenToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub MausTastaturToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub btn_SystemParameterMaxWerte_Click(sender As System.Object, e As System.EventArgs)

        frm_SystemSetup.ShowDialog()

    End Sub

    ''' <summary>
    ''' Builds the title in a fixed order inside brackets: serial number, runtime, licence state, an
    ''' optional terminal-server note, then the product version and update end date.
    ''' </summary>
    Sub ZeigeLizenzStatus()
        Dim lTitelStr As String = "TorleVia FlexX PRO - Administration / Backoffice [" & Programmseriennummer.Seriennummer

        Dim lRestJahre As Double = Programmseriennummer.AnzahlVerbleibenderTage / 365
        ' A five-digit prefix above 90000 means unlimited runtime. Otherwise the remaining days
        ' and an end date are shown; for example, 30 remaining days shows the date 30 days from
        ' today.
        If Programmseriennummer.Prefix5Stellig > 90000 Then
            lTitelStr = lTitelStr & " | Laufzeit unlimitiert"
        Else
            lTitelStr = lTitelStr & " | Laufzeit " & CStr(Programmseriennummer.AnzahlVerbleibenderTage) & " Tage bis " & Now.AddDays(Programmseriennummer.AnzahlVerbleibenderTage).ToShortDateString
        End If


        If DemoModus = True Then
            ' In demo mode, a nonzero dongle serial that matches the hardware serial is reported
            ' as an expired licence; every other case is reported as the demo version.
            If Programmseriennummer.DongleSeriennummer <> 0 And
                    Programmseriennummer.DongleSeriennummer = Programmseriennummer.DongleSeriennummerAusHardware Then
                lTitelStr = lTitelStr & " | Lizenz abgelaufen"
            Else
                lTitelStr = lTitelStr & " | Demoversion"
            End If
        Else
            lTitelStr = lTitelStr & " | Lizenz aktiv"
        End If
        If IstTerminalserver = True Then

            lTitelStr = lTitelStr & " | Terminalserver / Dongle deaktiviert"
        End If
        lTitelStr = lTitelStr & " | " & My.Settings.ProduktVersion & "  Update bis " & AblaufDatum.ToString("dd. MMMM yyyy")
        lTitelStr = lTitelStr & "]"
        Text = lTitelStr
    End Sub


    Private Sub SeriennummerÄndernToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SeriennummerÄndernToolStripMenuItem.Click

        frm_SeriennummerEingabe.ShowDialog()
        ' After the serial dialog closes, the demo state is re-derived from the dongle and the
        ' title is rebuilt, so the change appears at once.
        DemoModus = PruefeDongle()
        ZeigeLizenzStatus()

    End Sub

    Private Sub btn_Touchscreentasten_Click(sender As System.Object, e As System.EventArgs) Handles btn_Touchscreentasten.Click

        Visible = False
        Do
            ' The flag is reset before each showing, so the dialog opens again only when it sets
            ' NochmalStart to True itself.
            NochmalStart = False
            frm_FlexXTasten.ShowDialog()
        Loop While NochmalStart = True

        Visible = True
    End Sub

    Private Sub btn_Artikelstamm_Click(sender As System.Object, e As System.EventArgs) Handles btn_Artikelstamm.Click

        Visible = False
        ' The button stays disabled and this form hidden until the modal dialog returns, which is
        ' then shown at a fixed 1024×768.
        btn_Artikelstamm.Enabled = False

        frm_Artikelstamm.Width = 1024
        frm_Artikelstamm.Height = 768

        frm_Artikelstamm.ShowDialog()

        btn_Artikelstamm.Enabled = True
        Visible = True

    End Sub


    ''' <summary>
    ''' Adds to SpeicherMenge and never resets it, so the caller must zero it before the first call.
    ''' </summary>
    Public Sub GetSize(ByVal path As String)

        Dim di As New IO.DirectoryInfo(path)
        Try
            Dim aFi As IO.FileInfo() = di.GetFiles()
            'Add the size of each file in the current directory to the total size.
            Dim fi As IO.FileInfo

            For Each fi In aFi
                SpeicherMenge += fi.Length
            Next


            Dim aDi As IO.DirectoryInfo() = di.GetDirectories
            Dim dira As IO.DirectoryInfo
            For Each dira In aDi
                GetSize(dira.FullName)
            Next

        Catch e As Exception
            MessageboxSelf(e.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

End Class
