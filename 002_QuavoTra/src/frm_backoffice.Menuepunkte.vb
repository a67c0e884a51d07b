' Handles clicks on the back-office window's menus, buttons and pictures. Most handlers hide this
' form, open another form modally with ShowDialog, and show this form again once that dialog
' closes, so only one window is visible at a time. A few handlers do the work themselves: they
' refresh today's chart, fetch a license extension through PruefeDongle and two shared flags,
' collect USB device details through the BGW_USB worker and the shared Device_Details text, or
' replace the remote-maintenance program and then end the application. Option Compare Text makes
' every string comparison in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel

Partial Public Class frm_backoffice
    Inherits System.Windows.Forms.Form

    Private Sub KundenmonitorWerbemonitorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KundenmonitorWerbemonitorToolStripMenuItem.Click
        Me.Visible = False
        frm_KundenmonitorKonfig.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub BarcodescannerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarcodescannerToolStripMenuItem.Click
        Me.Visible = False
        frm_BarCode.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub GastroOnlineShopToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GastroOnlineShopToolStripMenuItem1.Click
        Me.Visible = False
        frm_GastroOnlineshop.ShowDialog()
        Me.Visible = True
        ' Products may have changed in the online-shop dialog, so the product data is reloaded
        ' here. The wait cursor stays on until LadeArtikelDatenbank returns.
        Me.Cursor = Cursors.WaitCursor
        LadeArtikelDatenbank(0, "")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Me.Visible = False
        frm_Onlineshop.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub PictureBox_ChartAktualisieren_Click(sender As Object, e As EventArgs) Handles PictureBox_ChartAktualisieren.Click

        Me.Cursor = Cursors.WaitCursor
        ' The chart is hidden before ZeigeArtikelChart refills it.
        Chart_BackofficeUnten.Visible = False
        ' The range covers the current calendar day. Now is formatted with a fixed midnight time
        ' and a fixed 23:59:59 time, and CDate parses each text back. For example, on 05.03 the
        ' range runs from 05.03 00:00:00 to 05.03 23:59:59.
        ZeigeArtikelChart(Chart_BackofficeUnten, CDate(Now.ToString("dd.MM.yyyy 00:00:00")), CDate(Now.ToString("dd.MM.yyyy 23:59:59")), 7, Label_AuswertungsUmsatz, Label_AuswertungsErloes, "Umsaetze.bfp")
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub lbl_firmenuebersichttitel_Click(sender As Object, e As EventArgs) Handles lbl_firmenuebersichttitel.Click

    End Sub

    Private Sub Chart_BackofficeUnten_Click(sender As Object, e As EventArgs) Handles Chart_BackofficeUnten.Click

    End Sub

    Private Sub Button_MehrAuswertungen_Click(sender As Object, e As EventArgs) Handles Button_MehrAuswertungen.Click
        Me.Visible = False
        frm_GrafischeAuswertung.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' Runs the restore routine directly, without hiding this form.
        EinzelneDatenWiederherstellen()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Me.Visible = False
        frm_GarderobenKassenModus.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub GeplantePreiseEinspielenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeplantePreiseEinspielenToolStripMenuItem.Click
        Me.Visible = False
        frm_Preisplanung.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub InternesLogfileEreignisprotokollToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternesLogfileEreignisprotokollToolStripMenuItem.Click
        Me.Visible = False
        frm_Logfiles.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub ContextMenuStrip_Tastatur_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip_Tastatur.Opening

    End Sub

    Private Sub OnScreenTastaturStartenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnScreenTastaturStartenToolStripMenuItem.Click
        ZeigeOnScreenTastatur()
    End Sub

    Private Sub BewegungsdatenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BewegungsdatenToolStripMenuItem.Click

    End Sub

    Private Sub BewegungsdatenToolStripMenuItem_MouseUp(sender As Object, e As MouseEventArgs) Handles BewegungsdatenToolStripMenuItem.MouseUp

        ' Only a middle-button release on this item does anything; its Click handler is empty. The
        ' middle button enables three menu items that stay enabled until something else disables
        ' them.
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            MsgBox("EFSTA Admin Modus aktiv!")
            TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.Enabled = True
            EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.Enabled = True
            NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.Enabled = True
        End If

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' While the PDA monitoring form is visible, clicking here does nothing, so that form and
        ' the PDA form are never open together.
        If frm_PDAUeberwachung.Visible = True Then Exit Sub
        Me.Visible = False
        frm_PDA.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        Me.Visible = False
        FRM_Archive.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub Button_Zeiterfassungauswertung_Click(sender As Object, e As EventArgs) Handles Button_Zeiterfassungauswertung.Click
        Me.Visible = False
        frm_Zeiterfassung.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub Button_Zahlartbericht_Click(sender As Object, e As EventArgs) Handles Button_Zahlartbericht.Click
        Me.Visible = False
        frm_Zahlartenauswertung.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub MonatsKontrolllisteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonatsKontrolllisteToolStripMenuItem.Click
        Me.Visible = False
        FRM_Monatssummen.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub KassenbuchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KassenbuchToolStripMenuItem.Click
        Me.Visible = False
        frm_kassenbuch.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub ZahlarrberichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZahlarrberichtToolStripMenuItem.Click
        Me.Visible = False
        frm_Zahlartenauswertung.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub ZahlenMitCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZahlenMitCodeToolStripMenuItem.Click
        ' Unlike the handlers above, these dialogs open on top of the back-office window, which
        ' stays visible.
        FRM_zahlenmitcode.ShowDialog()
    End Sub

    Private Sub GutscheinauswertungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GutscheinauswertungToolStripMenuItem.Click
        FRM_Gutscheinauswertung.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        FRM_ArtikelMehrfachbearbeitung.ShowDialog()
    End Sub

    Private Sub LieferservicesmjamLieferserviceatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LieferservicesmjamLieferserviceatToolStripMenuItem.Click

        FRM_Lieferservices.ShowDialog()

    End Sub
    Private Sub LizenzverlängerungSofortAbholenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LizenzverlängerungSofortAbholenToolStripMenuItem.Click

        ' The status label is shown and DoEvents is called so the message is painted before
        ' PruefeDongle blocks the UI thread.
        lbl_Sicherungstext.Text = "Verbindung zum Lizenzserver wird hergestellt ..."
        lbl_Sicherungstext.Visible = True
        Application.DoEvents()

        ' JetztVerlaengern is True only while PruefeDongle runs, so only this call sees it set.
        ' SchonEinmal is cleared first.
        SchonEinmal = False
        JetztVerlaengern = True
        PruefeDongle()
        JetztVerlaengern = False
        ' The item stays disabled for the rest of the session, so another attempt requires a
        ' restart, as its new text says.
        LizenzverlängerungSofortAbholenToolStripMenuItem.Enabled = False
        LizenzverlängerungSofortAbholenToolStripMenuItem.Text = "Neustart für erneuten Lizenzverlängerungsversuch"
        lbl_Sicherungstext.Visible = False

    End Sub

    Private Sub FernwartungRESETneueAnydeskIDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FernwartungRESETneueAnydeskIDToolStripMenuItem.Click
        Dim result As DialogResult = MessageBox.Show("Möchten Sie die aktuelle Anydesk-ID ändern und Anydesk ausführen?" & vbCrLf & vbCrLf & "Beenden Sie vorher alle Anydesk-Instanzen (auch über die Taskleiste rechts unten).", "Neue Anydesk ID generieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Any answer other than Yes stops here, and nothing is deleted or written.
        If result = DialogResult.No Then Exit Sub

        ' This is the program's settings folder in the roaming profile. Deleting it before the
        ' embedded copy starts again is the reason the handler exists.
        Dim base = Environ("USERPROFILE") & "\AppData\Roaming\AnyDesk"

        If IO.Directory.Exists(base) Then
            Try
                ' The recursive delete fails if the program still holds files open. The Catch
                ' below then shows a hint, and the application keeps running.
                IO.Directory.Delete(base, True)

                Dim strPath As String = IO.Path.Combine(FlexX_Datenverzeichnis, "Download", "AnyDesk Fernwartung.exe")
                ' The embedded resource is written twice, once into the Download subfolder of the
                ' data directory and once onto the desktop. Only the copy in the data directory is
                ' started.
                IO.File.WriteAllBytes(strPath, My.Resources.fernwartung1)
                IO.File.WriteAllBytes(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "AnyDesk Fernwartung.exe"), My.Resources.fernwartung1)
                If IO.File.Exists(strPath) Then Process.Start(strPath)

                End
            Catch ex As Exception
                ' Any failure in the Try block lands here, whether from the delete, a write or the
                ' start.
                MessageBox.Show("Anydesk läuft möglicherweise noch, bitte vorher beenden! Möglicherweise ist ein Windows-Neustart erforderlich.", "fehlgeschlagen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Else
            ' With no settings folder to delete, the same write-and-start steps run without a Try
            ' block. After them, End terminates the application.
            Dim strPath As String = IO.Path.Combine(FlexX_Datenverzeichnis, "Download", "AnyDesk Fernwartung.exe")
            IO.File.WriteAllBytes(strPath, My.Resources.fernwartung1)
            IO.File.WriteAllBytes(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "AnyDesk Fernwartung.exe"), My.Resources.fernwartung1)
            If IO.File.Exists(strPath) Then Process.Start(strPath)

            End
        End If

    End Sub

    Private Sub USBGeräteInformationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles USBGeräteInformationToolStripMenuItem.Click

        ' The device scan runs only when no text is cached and the worker is idle. If the worker
        ' is already busy, the current Device_Details text is shown without waiting.
        If Device_Details = "" And Not BGW_USB.IsBusy Then

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            BGW_USB.RunWorkerAsync()

            ' This loop pumps messages until the worker finishes, so the handler waits for
            ' Device_Details while the window still repaints. The worker is expected to fill
            ' Device_Details.
            Do While BGW_USB.IsBusy
                Application.DoEvents()
            Loop

        End If

        Me.Cursor = Cursors.Default

        MessageBox.Show(Device_Details, "USB-Geräteinfo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Clearing the text after showing it means the next click scans the devices again instead
        ' of showing old details.
        Device_Details = ""

    End Sub

    Private Sub OnlineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineToolStripMenuItem.Click
        Process.Start("https://www.kassensoftware.example")
    End Sub

    Private Sub DEELSTERMeldungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DEELSTERMeldungToolStripMenuItem.Click
        ' Calls ELSTERMELDUNG on the configuration form's default instance without showing that
        ' form.
        frm_EFSTAKonfigD.ELSTERMELDUNG()
    End Sub

End Class
