' Prepares the main remote-display form when it loads: it colours the form from settings, fills a
' keyboard shortcut table, shows the receipts, lines the top buttons up from the right edge, and
' picks receipt view or list view. ZeigeFerndisplayGrundModus switches between the two views, both
' at load with the saved mode setting and whenever it is called with a mode number. Load turns
' Timer1 on, and btn_beenden_Click turns it off before closing. Option Compare Text makes string
' comparisons here, such as the check on the button text, ignore case.
Option Compare Text

Partial Public Class frm_FerndisplayHauptForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_Details6 As Button
    Friend WithEvents btn_loeschen6 As Button
    Friend WithEvents btn_Details5 As Button
    Friend WithEvents btn_loeschen5 As Button
    Friend WithEvents btn_Details4 As Button
    Friend WithEvents btn_loeschen4 As Button
    Friend WithEvents btn_Details3 As Button
    Friend WithEvents btn_loeschen3 As Button
    Friend WithEvents btn_Details2 As Button
    Friend WithEvents btn_loeschen2 As Button
    Friend WithEvents btn_Details1 As Button
    Friend WithEvents btn_loeschen1 As Button
    Friend WithEvents btn_links As Button
    Friend WithEvents btn_rechts As Button
    Friend WithEvents lbl_seite As Label
    Friend WithEvents Panel_Mengenliste As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents ListView_Mengenliste As ListView
    Friend WithEvents btn_artikelansicht As Button
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents KonfigurationAufrufenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ArchivansichtToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ListenansichtToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BonansichtToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label2 As Label
    Friend WithEvents Label_AnzahlBons As Label
    Friend WithEvents PictureBox_Communication As PictureBox

    ''' <summary>
    ''' Set back to False at the start of every Load.
    ''' </summary>
    Public FerndisplayErsterStart As Boolean


    Private Sub btn_beenden_Click(sender As Object, e As EventArgs) Handles btn_beenden.Click
        ' Stops the timer first so it does not keep ticking while the form closes.
        Timer1.Enabled = False
        Close()
    End Sub


    Private Sub frm_FerndisplayHauptForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        FerndisplayErsterStart = False
        btn_links.FlatAppearance.BorderSize = 0
        btn_rechts.FlatAppearance.BorderSize = 0

        '-------- Panels einfärben -------------
        Me.BackColor = My.Settings.FerndisplayFarbe4
        Panel_Bonansicht.BackColor = My.Settings.FerndisplayFarbe4

        '--------------- Uhrzeit eintragen ------------------
        Label_Uhrzeit.Text = Now.ToString("HH:mm:ss")

        '---------- array mit 1-f-Einträgen ---------------
        For i = 1 To 9
            ' Slots 1 to 9 get "1" to "9", slot 10 gets "0", and slots 11 to 16 get "a" to "f".
            ' That gives 16 keys addressed by index, so index 12 is "b". Slot 0 is left unset
            ' here.
            TastaturShortcut(i) = i.ToString
        Next
        TastaturShortcut(10) = "0"
        TastaturShortcut(11) = "a"
        TastaturShortcut(12) = "b"
        TastaturShortcut(13) = "c"
        TastaturShortcut(14) = "d"
        TastaturShortcut(15) = "e"
        TastaturShortcut(16) = "f"

        '------------------ Bons anzeigen --------------------
        ZeigeAufBildschirm()
        LetzteEntfernteBuchungsnummer = ""

        '------------------ Panel weiss verbreitern -----------------
        Panel_weiss.Width = Me.Width + 2

        '----------------- Buttons oberer Rand ------------------

        btn_beenden.Left = Me.Width - btn_beenden.Width - 15
        ' Each button is placed 10 px to the left of the one before it, so these lines must keep
        ' their order. With a form width of 1280 and btn_beenden 100 wide, btn_beenden sits at
        ' 1165. A btn_loeschen 120 wide then sits at 1165 - 120 - 10 = 1035.
        btn_loeschen.Left = btn_beenden.Left - btn_loeschen.Width - 10
        btn_Rueckgaengig.Left = btn_loeschen.Left - btn_Rueckgaengig.Width - 10
        btn_artikelansicht.Left = btn_Rueckgaengig.Left - btn_artikelansicht.Width - 10
        btn_rechts.Left = btn_artikelansicht.Left - btn_rechts.Width - 10
        btn_links.Left = btn_rechts.Left - btn_links.Width - 10
        ' The page label is tied to btn_rechts, 25 px left of its left edge, so it stays near the
        ' arrow buttons.
        lbl_seite.Left = btn_rechts.Left - 25

        '------------ Menüeinträge sperren (können nur im Mengenerfassungs-Modus aufgerufen werden) --------------
        If frm_Ferndisplay.Visible Then
            KonfigurationAufrufenToolStripMenuItem.Enabled = False
            ArchivansichtToolStripMenuItem.Enabled = False
        Else
            KonfigurationAufrufenToolStripMenuItem.Enabled = True
            ArchivansichtToolStripMenuItem.Enabled = True
        End If

        '------------ Modus anpassen ---------------------
        ZeigeFerndisplayGrundModus(My.Settings.FerndisplayBonansicht)

        '------------- Mengenansicht rechts unten an --------------
        If My.Settings.showFerndisplayMengen Then
            'auf mittlere Höhe vergrößern
            Panel_Mengenliste.Bounds = PanelBon1.Bounds
            ' The panel takes PanelBon1's size and is then pushed to the bottom-right corner, 4 px
            ' from the right edge. Panel_Bonansicht.Top is subtracted from its top position.
            Panel_Mengenliste.Left = Me.Width - Panel_Mengenliste.Width - 4
            Panel_Mengenliste.Top = Me.Height - Panel_Mengenliste.Height - 2 - Panel_Bonansicht.Top
            ' The list is inset 3 px on each side and starts 33 px down, leaving room at the top
            ' of the panel.
            ListView_Mengenliste.Left = 3
            ListView_Mengenliste.Top = 33
            ListView_Mengenliste.Width = Panel_Mengenliste.Width - 6
            ListView_Mengenliste.Height = Panel_Mengenliste.Height - 36
            Panel_Mengenliste.BringToFront()
            Panel_Mengenliste.Visible = True
            'Mengenliste befüllen
            ListeArtikelMengen()
        End If

        '---------------- Starten --------------------
        Timer1.Enabled = True
        PruefeNetzwerkAdapterType()

        '---------------- Entf-Button für Tastaturabruf fokusieren ---------------
        If btn_Rueckgaengig.Enabled Then btn_Rueckgaengig.Focus() Else btn_loeschen.Focus()

    End Sub

    ''' <summary>
    ''' Mode 0 is the paged receipt view, and modes 1 and 2 are the list view; any other value
    ''' changes nothing. Both branches place their panel 80 px below the top, at full form width and
    ''' form height minus 80.
    ''' </summary>
    Public Sub ZeigeFerndisplayGrundModus(Modus As Integer)
        Select Case Modus
            Case 0 'Bonansicht
                Panel_Bonansicht.Top = 80
                Panel_Bonansicht.Left = 0
                Panel_Bonansicht.Width = Me.Width
                Panel_Bonansicht.Height = Me.Height - 80
                Panel_Bonansicht.Visible = True
                Panel_Listenansicht.Visible = False
                btn_links.Visible = True
                btn_rechts.Visible = True
                lbl_seite.Visible = True
                ' Coming back from list view restores the label of the delete button. Because of
                ' Option Compare Text, this check ignores case.
                If btn_loeschen.Text = "gestrichene entfernen" Then
                    btn_loeschen.Text = "annoncieren"
                    btn_loeschen.BackColor = Color.OrangeRed
                End If
                'Positionieren
                If PanelBon1.Visible = False Then
                    PositioniereBonContainer()
                End If
                'anzeigen
                ZeigeBons()
            Case 1, 2 'Listenansicht
                Panel_Listenansicht.Top = 80
                Panel_Listenansicht.Left = 0
                Panel_Listenansicht.Width = Me.Width
                Panel_Listenansicht.Height = Me.Height - 80
                Panel_Listenansicht.Visible = True
                ' The list copies the panel's bounds, then its Top is reset to 0; Left is already
                ' 0 from the panel.
                ListView_Listenansicht.Bounds = Panel_Listenansicht.Bounds
                ListView_Listenansicht.Top = 0
                Panel_Bonansicht.Visible = False
                btn_links.Visible = False
                btn_rechts.Visible = False
                lbl_seite.Visible = False
                btn_loeschen.Text = "gestrichene entfernen"
                btn_loeschen.BackColor = Color.OrangeRed
                'anzeigen
                ZeigeListe()
                btn_artikelansicht.Focus()
        End Select
    End Sub

End Class
