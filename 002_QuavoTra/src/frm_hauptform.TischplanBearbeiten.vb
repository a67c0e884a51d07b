' Handles the main form's report, function and table-plan menu actions, the fiscal status panel
' and the order panel for the MergePort delivery interface. Most handlers first close
' Panel_Berichte and Panel_Funktionen, check a right of the operator at Bediener(BedienerIndex),
' open a modal form and then return focus to btn_focus. Shared state such as
' WelcherTischPlanIstAktiv, BedienerIndex, WarteAufTischKlick and the Tischplan array decides
' which menu items, buttons and click paths apply. Order data flows from Get_Mergeport_Orders_V2
' through Global_Mergeport_Response and Mergeport_Auswerten_AllOrders into Mergeport_Orders.
' MergePort_HoleAlleBestellungen lists those orders, and the selection handler shows the chosen
' one in detail.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Math
Imports IDEALSoftware
Imports System.Linq
Imports System.Security.Cryptography
Imports System.Printing
Imports Bytescout.BarCode
Imports System.Net.Mail


Partial Public Class frm_hauptform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the day-end report for operators with the manager or day-closing right, then
    ''' optionally offers a data backup once the dialog has closed.
    ''' </summary>
    Private Sub Button_Berichte_Tagesbericht_Click(sender As Object, e As EventArgs) Handles Button_Berichte_Tagesbericht.Click
        '---------  tagesbericht anzeigen
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        DemoModus = PruefeDongle()
        TischUmsetzenNormalisieren()
        ' Either right is enough; an operator with neither gets only the refusal message.
        If Bediener(BedienerIndex).ManagerRecht = True Or Bediener(BedienerIndex).TagesAbschlussRecht = True Then
            frm_tagesabschluss.ShowDialog()
            ' The backup question is asked only after the report dialog returns and only when
            ' DatensicherungNachAbschluss is set; answering No skips the backup.
            If My.Settings.DatensicherungNachAbschluss = True Then
                Dim antwort As DialogResult = MessageboxSelf("Soll nun die Datensicherung durchgeführt werden?", "Datensicherung starten?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If antwort = Windows.Forms.DialogResult.Yes Then
                    ' The backup runs through the back-office menu handler itself, with the
                    ' back-office form shown for the duration of the call and hidden again
                    ' afterwards.
                    frm_backoffice.Show()
                    frm_backoffice.DatensicherungDurchführenToolStripMenuItem_Click(sender, e)
                    frm_backoffice.Hide()
                End If
            End If
        Else
            MessageboxSelf("Sie haben keine Berechtigung um Tagesberichte zu erstellen!", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
        btn_focus.Focus()
    End Sub

    Private Sub Button_Berichte_Mitarbeiterbericht_Click(sender As Object, e As EventArgs) Handles Button_Berichte_Mitarbeiterbericht.Click
        '----------  mitarbeiterbericht anzeigen
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        TischUmsetzenNormalisieren()

        ' Access is refused only when both the turnover-display right and the manager right are
        ' missing, so either one suffices.
        If Bediener(BedienerIndex).UmsatzanzeigeRecht = False And Bediener(BedienerIndex).ManagerRecht = False Then
            MessageboxSelf("Sie haben keine Berechtigung Ihre Umsätze zu sehen!", "keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Else
            ' The wait cursor is set and DoEvents lets it paint before the modal billing dialog
            ' starts loading; the default cursor is restored after the dialog closes.
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            Application.DoEvents()
            frm_bedienerabrechnung.ShowDialog()
            Cursor = Windows.Forms.Cursors.Default
        End If
        btn_focus.Focus()

    End Sub

    Private Sub Button_Berichte_Lagerstandliste_Click(sender As Object, e As EventArgs) Handles Button_Berichte_Lagerstandliste.Click
        '---------- Lagerstandsliste ausgeben
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        ' The stock list and the stock-movement dialog below are both gated by the same
        ' LagerzugangsRecht.
        If Bediener(BedienerIndex).LagerzugangsRecht = True Then
            TischUmsetzenNormalisieren()
            frm_LagerStandListe.ShowDialog()
            btn_focus.Focus()
        Else
            MessageboxSelf("Sie haben keine Berechtigung Lagerlisten zu drucken!", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            btn_focus.Focus()
        End If


    End Sub

    Private Sub Button_Berichte_Lagerzugang_Click(sender As Object, e As EventArgs) Handles Button_Berichte_Lagerzugang.Click
        '-----------  lagerbestandsänderungen dokumentieren
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        If Bediener(BedienerIndex).LagerzugangsRecht = True Then
            btn_focus.Focus()
            frm_Lagerzugang.ShowDialog()

        Else
            MessageboxSelf("Sie haben keine Berechtigung Lagerbewegungen durchzuführen!", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            btn_focus.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Toggles the "which table?" mode for invoicing: one click arms WarteAufTischKlick = 3, the
    ''' next click disarms it.
    ''' </summary>
    Private Sub Button_Funktionen_Rechnung_Click(sender As Object, e As EventArgs) Handles Button_Funktionen_Rechnung.Click
        ' With plan 1 active, the open-tables view is opened first through its own click handler.
        If WelcherTischPlanIstAktiv = 1 Then btn_offenetische_Click(sender, e)
        UntereBefehlsButtonsNormalisieren()

        ' Any value other than 3, including 0 or a value left by another pending mode, switches to
        ' invoice mode; only an already armed 3 switches back.
        If WarteAufTischKlick = 0 Or WarteAufTischKlick <> 3 Then
            WarteAufTischKlick = 3
            Button_Funktionen_Rechnung.BackColor = Color.GreenYellow
            Button_Funktionen_Rechnung.Text = " Welcher Tisch?"
            ' While waiting for a table, Panel_Funktionen is moved to a fixed position and the
            ' manual table list is hidden.
            Panel_Funktionen.Left = 11
            Panel_Funktionen.Top = 65

            Panel_TischlisteManuell.Visible = False
        Else
            ' Cancelling restores the manual table list and closes the functions panel.
            WarteAufTischKlick = 0
            Panel_TischlisteManuell.Visible = True
            Panel_Funktionen.Visible = False
        End If
        btn_focus.Focus()
    End Sub

    ''' <summary>
    ''' Loads the background images of table plans 1 to 5 from the paths in
    ''' Tischplan(A).BildDateiName into TischplanBilder.
    ''' </summary>
    Public Sub LadeTischplanBilder()
        ' ReDim gives indices 0 to 6 and drops any earlier images; only slots 1 to 5 are filled
        ' below.
        ReDim TischplanBilder(6)
        Try
            For A = 1 To 5
                ' An empty file name or a missing file leaves Nothing in that slot, e.g. plan 3
                ' without a picture gives TischplanBilder(3) = Nothing.
                If Tischplan(A).BildDateiName <> "" And File.Exists(Tischplan(A).BildDateiName) = True Then
                    Dim thumbImage As Bitmap
                    Using NewImage As FileStream = New FileStream(Tischplan(A).BildDateiName, FileMode.Open)
                        ' A Bitmap created from a stream needs that stream to stay open, so a copy
                        ' is made; the copy stays valid after both Using blocks close the file.
                        Using TempImage As New Bitmap(NewImage)
                            thumbImage = New Bitmap(TempImage)
                        End Using
                    End Using
                    TischplanBilder(A) = thumbImage
                Else
                    TischplanBilder(A) = Nothing
                End If
            Next
        Catch
            ' Any exception ends the loop: slots loaded before it keep their images, later ones
            ' stay Nothing, and the operator is asked to regenerate the plan graphics.
            MessageboxSelf("Bitte generieren Sie die Tischplangrafiken neu!", "Performance-Problem beim Laden der Tischpläne.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


    ''' <summary>
    ''' Lets a manager edit the graphical table plans in frm_GrafischerTischplan, then rebuilds the
    ''' main view from the edited data.
    ''' </summary>
    Private Sub TischplanBearbeitenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TischplanBearbeitenToolStripMenuItem.Click
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        ' The plan under edit is one below the active plan index, e.g. active plan 3 opens plan 2
        ' in the editor.
        AktiverPlanInBearbeitung = WelcherTischPlanIstAktiv - 1

        If Bediener(BedienerIndex).ManagerRecht = False Then
            MessageboxSelf("Sie haben keine Berechtigung um das Backoffice aufzurufen!", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Key input and the clock timer are suspended and the label array is cleared while the
        ' main form is hidden behind the modal editor; key input and the timer are switched back
        ' on once the editor closes.
        NichtAufSchluesselReagieren = True
        LoescheLabelArray()
        Timer_Uhrzeit.Enabled = False
        ' KundenanzeigeZeit is reset and the virtual customer display is hidden for the edit;
        ' after the editor closes, "#","#" is sent through KundenAnzeigeAusgabe.
        KundenanzeigeZeit = 0
        FRM_VirtuelleKundenanzeige.Hide()
        Me.Visible = False
        frm_GrafischerTischplan.ShowDialog()
        Me.Visible = True
        KundenAnzeigeAusgabe("#", "#")
        ' Plan images are reloaded after editing, before the last active plan is shown again.
        LadeTischplanBilder()

        ZeigeLetztenAktivenTischplan()
        LadeTischListeNachBackoffice = False
        Timer_Uhrzeit.Enabled = True
        NichtAufSchluesselReagieren = False
        ZeigeBedienerSchnellAnmeldeTasten()

        DemoModus = PruefeDongle()

        ' With plan 1 active, the table-number label takes focus with an empty text, ready for
        ' typed input; otherwise btn_focus takes it.
        If WelcherTischPlanIstAktiv = 1 Then
            Label_Tischnummer.Text = ""
            Label_Tischnummer.Focus()
        Else
            btn_focus.Focus()
        End If
        Panel_TischlisteManuell.BackColor = Color.White

        ' The five plan buttons take their colour and caption from Tischplan(1..5); a plan whose
        ' Beschriftung is empty gets no visible button.
        Button_Plan1.BackColor = Tischplan(1).buttonColor
        Button_Plan2.BackColor = Tischplan(2).buttonColor
        Button_Plan3.BackColor = Tischplan(3).buttonColor
        Button_Plan4.BackColor = Tischplan(4).buttonColor
        Button_Plan5.BackColor = Tischplan(5).buttonColor

        Button_Plan1.Text = Tischplan(1).Beschriftung
        Button_Plan2.Text = Tischplan(2).Beschriftung
        Button_Plan3.Text = Tischplan(3).Beschriftung
        Button_Plan4.Text = Tischplan(4).Beschriftung
        Button_Plan5.Text = Tischplan(5).Beschriftung

        If Tischplan(1).Beschriftung = "" Then Button_Plan1.Visible = False Else Button_Plan1.Visible = True
        If Tischplan(2).Beschriftung = "" Then Button_Plan2.Visible = False Else Button_Plan2.Visible = True
        If Tischplan(3).Beschriftung = "" Then Button_Plan3.Visible = False Else Button_Plan3.Visible = True
        If Tischplan(4).Beschriftung = "" Then Button_Plan4.Visible = False Else Button_Plan4.Visible = True
        If Tischplan(5).Beschriftung = "" Then Button_Plan5.Visible = False Else Button_Plan5.Visible = True

        ZeigeFensterTitelMain()

    End Sub

    Private Sub ContextMenuStrip_Tischplan_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip_Tischplan.Opening
        ' Opening is cancelled while no operator is logged in (BedienerIndex 0).
        If BedienerIndex = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        ' With WelcherTischPlanIstAktiv = 0 the menu offers table editing and button size; with
        ' any other plan it offers only the table-plan editor.
        If WelcherTischPlanIstAktiv = 0 Then
            TischplanBearbeitenToolStripMenuItem.Visible = False
            TischeBearbeitenToolStripMenuItem.Visible = True
            TischbuttonGrößeToolStripMenuItem.Visible = True
        Else
            TischplanBearbeitenToolStripMenuItem.Visible = True
            TischeBearbeitenToolStripMenuItem.Visible = False
            TischbuttonGrößeToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub frm_hauptform_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        ' Any mouse release on the form surface itself closes the MergePort panel.
        Panel_Mergeport.Visible = False
    End Sub


    Private Sub frm_hauptform_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        ' Clicks on the form surface act as table clicks only when a graphical plan (index 2 or
        ' higher) is active and an operator is logged in.
        If WelcherTischPlanIstAktiv < 2 Then Exit Sub
        If BedienerIndex = 0 Then Exit Sub

        Dim Tischnummer As Integer = ErmittleTischAusKoordinaten(e.X, e.Y)
        ' ErmittleTischAusKoordinaten gives a value below 1 when the point hits no table, which
        ' ends the handler.
        If Tischnummer < 1 Then Exit Sub
        VerarbeiteKlickAufTischAmGrafischenTischplan(Tischnummer)
        ' Processing the click may leave BedienerIndex at 0, in which case the plan is not shown
        ' again here.
        If BedienerIndex <> 0 Then ZeigeLetztenAktivenTischplan()
        UntereBefehlsButtonsNormalisieren()


    End Sub

    ''' <summary>
    ''' Uses the same suspend-and-restore sequence as the plan editor, but for frm_TischSetup. Here
    ''' the background image is dropped before the form is hidden, and plan images and buttons are
    ''' not reloaded afterwards.
    ''' </summary>
    Private Sub TischeBearbeitenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TischeBearbeitenToolStripMenuItem.Click
        '----------  backoffice aufrufen
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False

        If Bediener(BedienerIndex).ManagerRecht = False Then
            MessageboxSelf("Sie haben keine Berechtigung um das Backoffice aufzurufen!", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        NichtAufSchluesselReagieren = True
        LoescheLabelArray()
        Timer_Uhrzeit.Enabled = False
        KundenanzeigeZeit = 0
        If BackgroundImage IsNot Nothing Then BackgroundImage = Nothing
        Me.Visible = False
        frm_TischSetup.ShowDialog()
        Me.Visible = True

        ZeigeLetztenAktivenTischplan()
        LadeTischListeNachBackoffice = False
        Timer_Uhrzeit.Enabled = True
        NichtAufSchluesselReagieren = False
        ZeigeBedienerSchnellAnmeldeTasten()

        DemoModus = PruefeDongle()

        If WelcherTischPlanIstAktiv = 1 Then
            Label_Tischnummer.Text = ""
            Label_Tischnummer.Focus()
        Else
            btn_focus.Focus()
        End If
        Panel_TischlisteManuell.BackColor = Color.White
        ZeigeFensterTitelMain()
    End Sub

    Private Sub KleinToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KleinToolStripMenuItem.Click
        ' Small table buttons use width 110, height 77 and help value 360, against 150, 77 and 350
        ' for the large size.
        My.Settings.TischButtonGroesseB = 110
        My.Settings.TischButtonGroesseH = 77
        My.Settings.TischButtonGroesseHilfe = 360
        ' BreiteNachErstelleTischbuttons is reset to 0 before AktualisiereTischButtons rebuilds
        ' the buttons with the new size.
        BreiteNachErstelleTischbuttons = 0
        AktualisiereTischButtons()

    End Sub

    Private Sub GroßToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroßToolStripMenuItem.Click
        My.Settings.TischButtonGroesseB = 150
        My.Settings.TischButtonGroesseH = 77
        My.Settings.TischButtonGroesseHilfe = 350
        BreiteNachErstelleTischbuttons = 0
        AktualisiereTischButtons()

    End Sub

    Private Sub Button_StammgaesteAnzeigen_Click(sender As Object, e As EventArgs) Handles Button_StammgaesteAnzeigen.Click
        ' Both filter buttons reset the visible range of the table list to start at table 1 before
        ' redrawing with the new TischAnsichtsFilter.
        LetzterAngezeigterTischAufListe = 1
        ErsterAngezeigterTischAufListe = 1
        TischAnsichtsFilter = 1 ' nur stammgäste
        AktualisiereTischButtons()

    End Sub

    Private Sub Button_NurEigeneTischeAnzeigen_Click(sender As Object, e As EventArgs) Handles Button_NurEigeneTischeAnzeigen.Click
        LetzterAngezeigterTischAufListe = 1
        ErsterAngezeigterTischAufListe = 1
        TischAnsichtsFilter = 2 ' alle eigenen tische anzeigen
        AktualisiereTischButtons()

    End Sub

    Private Sub frm_hauptform_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Setting Cancel stops WinForms from switching to its context-help cursor mode; the form's
        ' own help page is shown instead and the cursor is reset.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default

    End Sub

    Private Sub Button_FiscalSchliessen_Click(sender As Object, e As EventArgs) Handles Button_FiscalSchliessen.Click
        Panel_Fiscal.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the fiscal panel from the stored EFSTA settings and status values and shows it
    ''' centred.
    ''' </summary>
    Private Sub PictureBox_Fiskalmodul_Click(sender As Object, e As EventArgs) Handles PictureBox_Fiskalmodul.Click
        PictureBox_Fiscal.Image = PictureBox_Fiskalmodul.Image

        ' EFSTA_Land 2 shows the TSE layout, with two register numbers joined by "/" and the last
        ' transaction ID. Every other value shows the chip layout, with one register number and
        ' the certificate state.
        Select Case My.Settings.EFSTA_Land

            Case 2 'Deutschland
                Label_FiscalTitel.Text = "Technische Sicherheitseinrichtung (TSE)"
                Label_Fiscalzeile1.Text = "Kassen-ID: " & My.Settings.EFSTAD_KassennummerTL & "/" & My.Settings.EFSTAD_KassennummerTT
                Label_Fiscalzeile2.Text = "IP: " & My.Settings.EFSTA_IP & " | Version: " & EFSTA_STATE_version
                Label_Fiscalzeile3.Text = "Status: " & EFSTA_STATE_Recorder & " | Register: " & EFSTA_STATE_RNcloud & " | TID: " & LetzteEFSTA_DE_TransaktionsID

            Case Else
                Label_FiscalTitel.Text = "Technische Sicherheitseinrichtung (Chip)"
                Label_Fiscalzeile1.Text = "Kassen-ID: " & My.Settings.EFSTA_Kassennummer
                Label_Fiscalzeile2.Text = "IP: " & My.Settings.EFSTA_IP & " | Version: " & EFSTA_STATE_version
                Label_Fiscalzeile3.Text = "Status: " & EFSTA_STATE_Recorder & " | Register: " & EFSTA_STATE_RNcloud & " | Zertifikat: " & EFSTA_STATE_SC

        End Select


        ' Centring works like this: with a client width of 1024 and a panel width of 400, the left
        ' edge is (1024 - 400) / 2 = 312.
        Panel_Fiscal.Left = CInt((ClientSize.Width - Panel_Fiscal.Width) / 2)
        Panel_Fiscal.Top = CInt((ClientSize.Height - Panel_Fiscal.Height) / 2)
        Panel_Fiscal.BringToFront()
        Panel_Fiscal.Visible = True

    End Sub

    Private Sub Button_Kontrollbeleg_Click(sender As Object, e As EventArgs) Handles Button_Kontrollbeleg.Click
        ' For EFSTA_Land 2 the button only switches on QR printing on invoices and returns; for
        ' other countries it creates a zero receipt after a Yes.
        If My.Settings.EFSTA_Land = 2 Then
            My.Settings.EFSTAD_DruckeQR = True
            MessageboxSelf("Die QR-Code Druckfunktion wurde aktiviert. Bitte für die Finanz eine ganz normale Rechnung erstellen. Der Manager kann den QR-Code auf der Rechnung jederzeit wieder deaktivieren.", "Kontrollbeleg", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub


        End If


        Dim Antwort As DialogResult = MessageboxSelf("Möchten Sie wirklich einen Startbeleg/Monatsbeleg/Jahresbeleg erstellen?", "Nullbeleg erstellen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' The dialog offers only Yes and No, so any answer other than No reaches
        ' ErstelleEFSTANullBeleg.
        If Antwort = Windows.Forms.DialogResult.No Then Exit Sub
        frm_backoffice.ErstelleEFSTANullBeleg()
    End Sub

    Private Sub Button_Betriebsuebersicht_Click(sender As Object, e As EventArgs) Handles Button_Betriebsuebersicht.Click
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False

        ' Only operators with the manager right reach the overview.
        If Bediener(BedienerIndex).ManagerRecht = False Then
            MessageboxSelf("Sie haben keine Berechtigung um die Betriebsübersicht aufzurufen!", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        FRM_BetriebsUebersicht.ShowDialog()

    End Sub

    Private Sub Button_MergePortMenue_Click(sender As Object, e As EventArgs) Handles Button_MergePortMenue.Click
        ' Refuses with a hint when MergePortAktiv is off. Otherwise it shows the order panel
        ' centred horizontally at a fixed top of 46 and closes the functions panel. Unlike the
        ' picture-box click, it does not load orders itself.
        If My.Settings.MergePortAktiv = False Then
            MessageboxSelf("Sie können diese Funktion über das Menü Backoffice > Schnittstellen > Lieferservices konfigurieren und aktivieren!", "Sie haben diese Funktion noch nicht aktiviert!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        Panel_Mergeport.Left = CInt((ClientSize.Width - Panel_Mergeport.Width) / 2)
        Panel_Mergeport.Top = 46
        Panel_Mergeport.BringToFront()

        ' Each order-slip button appears only when its printer setting holds a name.
        If My.Settings.MergePortBestellZetteldrucker1 <> "" Then Button_MergePortBestellzettel1.Visible = True Else Button_MergePortBestellzettel1.Visible = False
        If My.Settings.MergePortBestellZetteldrucker2 <> "" Then Button_MergePortBestellzettel2.Visible = True Else Button_MergePortBestellzettel2.Visible = False

        ShowMergePortZeitPlusButton()

        Panel_Mergeport.Visible = True
        Panel_Funktionen.Visible = False
    End Sub

    Private Sub PictureBox_MergePort_Click(sender As Object, e As EventArgs) Handles PictureBox_MergePort.Click
        ' Toggles the MergePort panel: a click while it is visible closes it.
        If Panel_Mergeport.Visible = True Then
            Panel_Mergeport.Visible = False
            Exit Sub
        End If
        ' A positive ImmerAngemeldet setting overrides BedienerIndex with that operator before the
        ' login check.
        If My.Settings.ImmerAngemeldet > 0 Then BedienerIndex = My.Settings.ImmerAngemeldet
        If BedienerIndex = 0 Then
            MessageBox.Show("Bitte als Benutzer anmelden", "nicht angemeldet", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Panel_Mergeport.Left = CInt((ClientSize.Width - Panel_Mergeport.Width) / 2)
        Panel_Mergeport.Top = 46
        Panel_Mergeport.Visible = True
        ShowMergePortZeitPlusButton()
        If My.Settings.MergePortBestellZetteldrucker1 <> "" Then Button_MergePortBestellzettel1.Visible = True Else Button_MergePortBestellzettel1.Visible = False
        If My.Settings.MergePortBestellZetteldrucker2 <> "" Then Button_MergePortBestellzettel2.Visible = True Else Button_MergePortBestellzettel2.Visible = False

        Panel_Mergeport.BringToFront()
        Panel_Funktionen.Visible = False
        ' Opening through the picture box immediately loads today's open orders.
        Button_MergePort_HeuteOffen_Click(sender, e)

    End Sub

    Private Sub Button_MergePortBeenden_Click(sender As Object, e As EventArgs) Handles Button_MergePortBeenden.Click
        Panel_Mergeport.Visible = False
    End Sub

    ''' <summary>
    ''' Fetches delivery orders and updates the open-order badge; when the MergePort panel is
    ''' showing, it also refills the list. Archiv selects archived instead of open orders, and
    ''' StartDatum is passed on to the fetch.
    ''' </summary>
    Public Sub MergePort_HoleAlleBestellungen(Archiv As Boolean, Optional ByVal StartDatum As Date = Nothing)

        Cursor = Cursors.WaitCursor
        ' GlobalLastArchivFlag records which kind of list was last requested, for use outside this
        ' method.
        GlobalLastArchivFlag = Archiv

        Label_MergePortBestellNummer.Text = "Bestellung"
        Application.DoEvents()

        ' Get_Mergeport_Orders_V2 delivers its result through Global_Mergeport_Response. The loop
        ' pumps messages until that string is non-empty, so the UI stays responsive and the method
        ' does not go on before a response exists.
        Get_Mergeport_Orders_V2(Archiv, StartDatum)
        Do Until Global_Mergeport_Response <> "" : Application.DoEvents() : Loop

        ' A response without any "{" is treated as a failed connection. The timer is stopped while
        ' the warning is open, the text is logged and the timer is started again.
        If Global_Mergeport_Response.Contains("{") = False Then
            Timer_Mergeport.Stop()
            MessageboxSelf("Verbindung zu den Onlineservices (mjam, lieferando) funktioniert nicht!" & vbNewLine & "Bitte Internetverbindung und Einstellungen überprüfen!", "Fehler beim Verbinden mit den Lieferservices", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ErrorLog("Lieferdienst " & Global_Mergeport_Response, False)
            Timer_Mergeport.Start()
            Cursor = Cursors.Default
            Exit Sub
        End If

        Mergeport_Auswerten_AllOrders(Global_Mergeport_Response)  'String intelligent vereinzeln. Ergebnis in die verschiedenen arrays füllen
        ' The badge counts only open orders; archive requests hide it. More than 9 orders show
        ' "#", e.g. 12 orders give "#" and 7 give "7".
        If Archiv = False And GlobalAnzahlMergePortBestellungen > 0 Then
            If GlobalAnzahlMergePortBestellungen > 9 Then
                Label_MergePortOrderAnzahl.Text = "#"
            Else
                Label_MergePortOrderAnzahl.Text = GlobalAnzahlMergePortBestellungen.ToString
            End If
            Label_MergePortOrderAnzahl.Visible = True
        Else
            Label_MergePortOrderAnzahl.Visible = False
        End If

        ' With the panel hidden, only the badge is updated and the list is left as it is.
        If Panel_Mergeport.Visible = False Then Cursor = Cursors.Default : Exit Sub

        With ListView_MergePort_Offen
            ' Clear removes columns as well as items, which is why the columns are added again on
            ' each call; the first three have width 0 and stay hidden.
            .Clear()

            .Columns.Add("Index", 0, HorizontalAlignment.Left)
            .Columns.Add("UUID", 0, HorizontalAlignment.Left)
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("AbholungOderLieferung", 22, HorizontalAlignment.Left)
            .Columns.Add("Uhrzeit", 48, HorizontalAlignment.Center)
            .Columns.Add("Name", 150, HorizontalAlignment.Left)
            .Columns.Add("Betrag", 63, HorizontalAlignment.Right)

        End With


        ' Entries with an empty UUID are skipped. The item text is the array index A, which the
        ' selection handler converts back with CInt to find the order.
        For A = 0 To Mergeport_Orders.Count - 1
            If Mergeport_Orders(A).UUID <> "" Then
                With ListView_MergePort_Offen.Items.Add(A.ToString)
                    .UseItemStyleForSubItems = False

                    .SubItems.Add(Mergeport_Orders(A).UUID)
                    .SubItems.Add(Mergeport_Orders(A).OrderID)

                    ' Pickup orders get "A" and the pickup time. Delivered orders with a tableId
                    ' get "T" and "T" plus the table number, e.g. table 12 shows "T12". Other
                    ' delivered orders get "L" and the delivery time.
                    Select Case Mergeport_Orders(A).WirdGeliefert
                        Case False
                            .SubItems.Add("A")
                            .SubItems.Add(Format(Mergeport_Orders(A).Abholdatum, "HH:mm"))
                        Case True
                            If Mergeport_Orders(A).tableId <> 0 Then
                                .SubItems.Add("T")
                                .SubItems.Add("T" & Mergeport_Orders(A).tableId.ToString)
                            Else
                                .SubItems.Add("L")
                                .SubItems.Add(Format(Mergeport_Orders(A).Lieferdatum, "HH:mm"))
                            End If
                    End Select
                    .SubItems.Add(Trim(Mergeport_Orders(A).Vorname & " " & Mergeport_Orders(A).Nachname & " " & Mergeport_Orders(A).Firma))
                    ' The amount is formatted with two decimals.
                    .SubItems.Add(FormatNumber(Mergeport_Orders(A).Zahlsumme, 2))


                    ' Sub-items 4 to 6 are the time, name and amount columns; any status other
                    ' than receivedByProvider greys them.
                    If Mergeport_Orders(A).Status <> "receivedByProvider" Then
                        For B = 4 To 6
                            .SubItems(B).ForeColor = Color.LightGray
                            .SubItems(B).BackColor = Color.White
                        Next
                    End If
                End With
            End If

        Next

        Cursor = Cursors.Default
        ' Selecting the first item raises SelectedIndexChanged, so the first order is shown in
        ' detail right away.
        If ListView_MergePort_Offen.Items.Count > 0 Then ListView_MergePort_Offen.Items(0).Selected = True

    End Sub

    ''' <summary>
    ''' Shows the selected order and restarts Timer_Mergeport by toggling Enabled, so its interval
    ''' counts again from the selection.
    ''' </summary>
    Private Sub ListView_MergePort_Offen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_MergePort_Offen.SelectedIndexChanged
        If ListView_MergePort_Offen.SelectedItems.Count > 0 Then
            Timer_Mergeport.Enabled = False
            Timer_Mergeport.Enabled = True
            ' The item text holds the index into Mergeport_Orders that was set when the list was
            ' filled.
            AktuelleMergePortOrder = CInt(ListView_MergePort_Offen.SelectedItems(0).Text)
            ZeigeAktuelleMergePortOrder(AktuelleMergePortOrder)
        End If
    End Sub

End Class
