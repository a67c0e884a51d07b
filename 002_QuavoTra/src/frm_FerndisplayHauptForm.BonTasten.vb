' Handles the kitchen-display main form's bon tiles, list clicks, view switches and layout tweaks,
' and all of its data actions first check that the register data folder exists. A details click
' reloads the table, payment-type and operator data and reprints a still-open table's bill on the
' configured display printer. A delete click hides a booking in the Ferndisplay.bfp database and
' redraws the bons. Menu items switch between list and bon view or open the configuration and
' archive dialogs, resetting OldGesPreis and AktuelleSeite before redrawing. A custom subitem
' painter can show an image file below a bon line.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Partial Public Class frm_FerndisplayHauptForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by all twelve detail buttons; each button's Tag carries the table number whose bill
    ''' is reprinted.
    ''' </summary>
    Private Sub btn_Details1_Click(sender As Object, e As EventArgs) Handles btn_Details12.Click, btn_Details11.Click, btn_Details10.Click, btn_Details9.Click, btn_Details8.Click, btn_Details7.Click, btn_Details6.Click, btn_Details5.Click, btn_Details4.Click, btn_Details3.Click, btn_Details2.Click, btn_Details1.Click
        ' When the data folder is unreachable the handler leaves before touching any data and
        ' shows the offline state in lbl_seite.
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning) : lbl_seite.Text = "Kasse offline" : Exit Sub
        If My.MySettings.Default.FerndisplayDrucker = "" Then MessageboxSelf("Bitte wählen Sie in der Konfiguration zuerst den Ausgabedrucker!", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk) : Exit Sub

        ' The form is locked with a wait cursor during loading and printing; the Finally block
        ' restores it even if loading or printing throws.
        Cursor = Cursors.WaitCursor : Enabled = False
        Try
        ' The operator slot at index MaxBedienerAnzahlEver is overwritten with a fixed name so the
        ' reprint is attributed to the display rather than a real operator.
        LadeTischDatenbank(0) : LadeZahlungsarten() : LadeBedienerDatenbank(DatenbankPasswort) : BedienerIndex = MaxBedienerAnzahlEver : Bediener(BedienerIndex).Name = "Küchendisplay Nachdruck" : Tischnummer = CInt(DirectCast(sender, Control).Tag)
        ' An Exit Sub inside Try still runs the Finally block, so cursor and Enabled end up
        ' restored on this path as well.
        If Tischliste(Tischnummer).Gesperrt = True Then MsgBox("Dieser Tisch ist durch " & Tischliste(Tischnummer).GesperrtDurch & " gesperrt") : Tischnummer = 0 : Cursor = Cursors.Default : Enabled = True : Exit Sub
        If Tischliste(Tischnummer).belegt = True Then
            ' LadeZahlungsarten ran just before, so the printer of payment type 1 must be
            ' overridden after loading, or the reprint would go to that type's normal printer.
            DruckDaten.Bedienername = mdl_Hauptmodul.Bediener(BedienerIndex).Name : DruckDaten.Bedienernummer = mdl_Hauptmodul.BedienerIndex : Zahlungsarten(1).Drucker = My.MySettings.Default.FerndisplayDrucker
            frm_buchen.Infodruck(1, Tischnummer, -1) 'Bonausdruck Gastro, Tischnummer,-1 = nicht speichern
        Else
            ' A table that is no longer occupied has already been settled, so there is nothing
            ' left to reprint.
            MessageboxSelf("Bon nicht mehr vorhanden - der Tisch wurde bereits abkassiert!", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        Finally
            Cursor = Cursors.Default : Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all twelve delete buttons; each button's Tag holds the booking number of the bon
    ''' shown in that slot.
    ''' </summary>
    Private Sub btn_loeschen1_Click(sender As Object, e As EventArgs) Handles btn_loeschen12.Click, btn_loeschen11.Click, btn_loeschen10.Click, btn_loeschen9.Click, btn_loeschen8.Click, btn_loeschen7.Click, btn_loeschen6.Click, btn_loeschen5.Click, btn_loeschen4.Click, btn_loeschen3.Click, btn_loeschen2.Click, btn_loeschen1.Click
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning) : lbl_seite.Text = "Kasse offline" : Exit Sub

        Dim Ferndisplaybuchungsnummer As String : Dim conDisplayDB As OleDbConnection : Dim cmdDisplaydb As OleDbCommand : Dim Displaydatenbankstring As String
        ' The removed booking number is kept in LetzteEntfernteBuchungsnummer, and the undo button
        ' is enabled once the update has run.
        Ferndisplaybuchungsnummer = (DirectCast(sender, Control).Tag.ToString) : LetzteEntfernteBuchungsnummer = Ferndisplaybuchungsnummer

        conDisplayDB = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
        ' The booking is marked both no longer visible and struck out rather than deleted, and
        ' only for this display's identifier.
        Displaydatenbankstring = "UPDATE Ferndisplay SET NichtMehrSichtbar=True, Ausgestrichen=True WHERE Ferndisplaykennung=? and Buchungsnummer=?;"

        cmdDisplaydb = New OleDbCommand(Displaydatenbankstring, conDisplayDB)
        ' OleDb binds ? placeholders by position, not by name, so these two parameters must be
        ' added in the same order as in the WHERE clause.
        cmdDisplaydb.Parameters.AddWithValue("@Ferndisplaykennung", CStr(My.Settings.FerndisplayKennung)) : cmdDisplaydb.Parameters.AddWithValue("@Buchungsnummer", Ferndisplaybuchungsnummer)
        Try
            ' If Open or the query throws, the Finally block still disposes command and
            ' connection, but the exception propagates and the redraw below is skipped.
            cmdDisplaydb.Connection.Open() : Dim rowsAffected As Integer = CInt(cmdDisplaydb.ExecuteScalar()) : cmdDisplaydb.Connection.Close() : cmdDisplaydb.Dispose()
        Finally
            cmdDisplaydb.Dispose() : conDisplayDB.Dispose()
        End Try
        ' OldGesPreis is set to -1 before ZeigeBons, as the other redraw paths in this form also
        ' do.
        OldGesPreis = -1 : ZeigeBons() : btn_Rueckgaengig.Enabled = True
    End Sub

    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick, ListView1.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning) : lbl_seite.Text = "Kasse offline" : Exit Sub
        ' The first list view belongs to the first bon slot, so the booking number is taken from
        ' the matching delete button's Tag.
        KlickInBonListview(ListView1, btn_loeschen1.Tag.ToString)
    End Sub

    Private Sub ListView2_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView2.MouseClick, ListView2.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning) : lbl_seite.Text = "Kasse offline" : Exit Sub
        KlickInBonListview(ListView2, btn_loeschen2.Tag.ToString)
    End Sub

    ''' <summary>
    ''' Only interfaces that are up are counted; a wired Ethernet or Gigabit link counts as LAN,
    ''' Wireless80211 as WLAN.
    ''' </summary>
    Sub PruefeNetzwerkAdapterType()
        Dim WLANOK As Boolean = False : Dim LANOK As Boolean = False

        For Each a As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
            If a.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                If a.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Wireless80211 Then WLANOK = True
                If (a.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Ethernet Or a.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.GigabitEthernet) Then LANOK = True
            End If
        Next
        ' With neither kind active, a message box warns and the event is logged; when both are up
        ' no message is given.
        If LANOK = False And WLANOK = False Then MessageboxSelf("### ACHTUNG - Netzwerkverbindung für dieses Modul erforderlich! ###", "Keine Netzwerkanbindung", MessageBoxButtons.OK, MessageBoxIcon.Warning) : ErrorLog("Küchendisplay: Keine Netzwerkverbindung aktiv", False)
        ' A WLAN-only connection does not block anything; it is flagged in Label_AnzahlBons and
        ' logged.
        If WLANOK = True And LANOK = False Then Label_AnzahlBons.Text = "## WLAN = nicht empfohlen ##" : ErrorLog("Küchendisplay: per WLAN (nicht empfohlen)", False)
    End Sub

    ''' <summary>
    ''' One painter for all twelve bon lists; only the third subitem is ever drawn by hand, all
    ''' other cells use default drawing.
    ''' </summary>
    Private Sub ListView1_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles ListView1.DrawSubItem, ListView12.DrawSubItem, ListView11.DrawSubItem, ListView10.DrawSubItem, ListView9.DrawSubItem, ListView8.DrawSubItem, ListView7.DrawSubItem, ListView6.DrawSubItem, ListView5.DrawSubItem, ListView4.DrawSubItem, ListView3.DrawSubItem, ListView2.DrawSubItem
        ' Replacing a missing Tag with an empty string lets the ToString checks below run without
        ' a null reference.
        If e.Item.SubItems(2).Tag Is Nothing = True Then e.Item.SubItems(2).Tag = ""

        If e.SubItem Is e.Item.SubItems(2) And e.Item.SubItems(2).Tag.ToString <> "" Then
            Dim if1 = e.Item.SubItems(2).Font
            Dim perbrush = New SolidBrush(e.Item.SubItems(2).ForeColor)
            Dim perbrushBG = New SolidBrush(e.Item.SubItems(2).BackColor)
            ' A non-empty Tag on the third subitem is treated as an image file path, or as "*" for
            ' a cell that stays blank.
            Dim imagefile As String = e.Item.SubItems(2).Tag.ToString

            If File.Exists(imagefile) Then
                ' The width works out to eight row heights, e.g. a 20-pixel row gives 20*5/5*8 =
                ' 160 pixels.
                Dim newhoehe As Integer = (e.Bounds.Height) * 5 / 5 * 8
                ' The bitmap holds the file open until disposed, hence the Dispose right after
                ' drawing.
                Dim fullimage As Bitmap = Bitmap.FromFile(imagefile, True)
                Dim rect = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

                e.Graphics.FillRectangle(perbrushBG, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

                e.Graphics.DrawString(e.Item.SubItems(2).Text, if1, perbrush, rect)
                ' The image is drawn starting just below the row, five row heights tall, so it
                ' overlaps the following rows.
                e.Graphics.DrawImage(fullimage, e.Bounds.X, e.Bounds.Y + e.Bounds.Height, newhoehe, e.Bounds.Height * 5)
                fullimage.Dispose()
            Else
                ' A "*" tag suppresses all drawing of the cell; any other path to a missing file
                ' falls back to default drawing.
                If e.Item.SubItems(2).Tag.ToString = "*" Then
                    ' Do not draw any thing
                Else
                    e.DrawDefault = True
                End If

            End If
            perbrush.Dispose() : perbrushBG.Dispose()

        Else

            e.DrawDefault = True
        End If

    End Sub

    Sub ListeArtikelMengen()
        With ListView_Mengenliste
            ' The hidden ID column has width 0; quantity gets 15 percent (minus 4 pixels) and the
            ' article text 85 percent of the list width.
            .Clear() : .Columns.Add("ID", 0, HorizontalAlignment.Left) : .Columns.Add(" ", CInt(.Width * 0.15) - 4, HorizontalAlignment.Center) : .Columns.Add("zuzubereiten:", CInt(.Width * 0.85), HorizontalAlignment.Left)
            .Items.Clear() : .HeaderStyle = ColumnHeaderStyle.Nonclickable : .Font = New Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Regular)
        End With

        ' The arrays are read from index 1 up to 200 and treated as packed: the first empty
        ' article name ends the list.
        For i As Integer = 1 To 200
            If MengenArtikellisteArtikel(i) = "" Then Exit Sub
            With ListView_Mengenliste.Items.Add(i.ToString)
                .UseItemStyleForSubItems = False
                .SubItems.Add(MengenArtikellisteMenge(i).ToString)
                .SubItems.Add(MengenArtikellisteArtikel(i))
            End With
        Next
    End Sub

    Private Sub ListView_Mengenliste_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_Mengenliste.MouseUp
        ' Same counter-and-tick pair as used when the quantity panel is opened, run here directly
        ' instead of waiting for the timer.
        Aktualisierungszaehler = 50 : Timer1_Tick(sender, e)
    End Sub

    Private Sub btn_artikelansicht_Click(sender As Object, e As EventArgs) Handles btn_artikelansicht.Click
        If Panel_Mengenliste.Visible = False Then
            If My.Settings.FerndisplayEineBonreihe = True Then
                ' The panel takes the first bon's size and is pinned to the bottom-right corner of
                ' the form.
                Panel_Mengenliste.Bounds = PanelBon1.Bounds
                Panel_Mengenliste.Left = (Me.Width - Panel_Mengenliste.Width) - 4
                ' In single-row mode it is pushed down and shortened by about half the form
                ' height, e.g. with a 1000-pixel form Top grows by 415 and Height shrinks by 450.
                Panel_Mengenliste.Top = (Me.Height - Panel_Mengenliste.Height) - 2 - Panel_Bonansicht.Top : Panel_Mengenliste.Top += CInt(Me.Height / 2) - 85 : Panel_Mengenliste.Height -= CInt(Me.Height / 2) - 50
            Else
                Panel_Mengenliste.Bounds = PanelBon1.Bounds
                Panel_Mengenliste.Left = (Me.Width - Panel_Mengenliste.Width) - 4
                Panel_Mengenliste.Top = (Me.Height - Panel_Mengenliste.Height) - 2 - Panel_Bonansicht.Top
            End If

            ' The list is inset 3 pixels on each side and starts 33 pixels down, leaving room for
            ' the panel's header strip.
            ListView_Mengenliste.Left = 3 : ListView_Mengenliste.Top = 33 : ListView_Mengenliste.Width = Panel_Mengenliste.Width - 6 : ListView_Mengenliste.Height = Panel_Mengenliste.Height - 36
            Panel_Mengenliste.BringToFront() : Panel_Mengenliste.Visible = True
            Aktualisierungszaehler = 50 : Timer1_Tick(sender, e)
        Else
            Panel_Mengenliste.Visible = False
        End If
        ' The panel's visibility is stored in the setting whether it was just shown or hidden.
        My.Settings.showFerndisplayMengen = Panel_Mengenliste.Visible
    End Sub

    Private Sub ListView2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView2.SelectedIndexChanged
    End Sub

    Private Sub Panel_Bonansicht_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Bonansicht.Paint
    End Sub

    Private Sub frm_FerndisplayHauptForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stopping the timer first keeps a tick from firing while the form is closing; the
        ' counters and price fields are reset to fixed values.
        Timer1.Enabled = False : OldGesPreis = 0.1 : GesPreis = 0.2 : Aktualisierungszaehler = 0 : AktualisierungszaehlerGlobal = 0
    End Sub

    Private Sub KonfigurationAufrufenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KonfigurationAufrufenToolStripMenuItem.Click
        ' After the configuration dialog closes, colours, bon container positions and the view
        ' mode are reapplied from the settings, starting again at page 1.
        frm_FerndisplayLokalKonfiguration.ShowDialog() : Me.BackColor = My.MySettings.Default.FerndisplayFarbe4 : Panel_Bonansicht.BackColor = My.MySettings.Default.FerndisplayFarbe4 : OldGesPreis = -1 : AktuelleSeite = 1 : PositioniereBonContainer() : ZeigeFerndisplayGrundModus(My.MySettings.Default.FerndisplayBonansicht)
    End Sub

    Private Sub ArchivansichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivansichtToolStripMenuItem.Click
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning) : lbl_seite.Text = "Kasse offline" : Exit Sub

        ' The refresh timer is paused for the whole modal archive dialog and only re-enabled once
        ' it closes.
        Timer1.Enabled = False : OldGesPreis = -1 : AktuelleSeite = 1 : frm_Ferndisplay.ShowDialog() : Timer1.Enabled = True
    End Sub

    Private Sub ListenansichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListenansichtToolStripMenuItem.Click
        ' View mode 1 is the list view; the choice is saved at once and the display restarts on
        ' page 1.
        My.Settings.FerndisplayBonansicht = 1 : My.Settings.Save() : OldGesPreis = -1 : AktuelleSeite = 1 : ZeigeFerndisplayGrundModus(My.MySettings.Default.FerndisplayBonansicht)
    End Sub

    Private Sub BonansichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BonansichtToolStripMenuItem.Click
        ' View mode 0 is the bon view, saved and redrawn the same way as the list view.
        My.Settings.FerndisplayBonansicht = 0 : My.Settings.Save() : OldGesPreis = -1 : AktuelleSeite = 1 : ZeigeFerndisplayGrundModus(My.MySettings.Default.FerndisplayBonansicht)
    End Sub

    Private Sub Panel_weiss_Paint(sender As Object, e As PaintEventArgs) Handles Panel_weiss.Paint
    End Sub

    Private Sub ListView_Mengenliste_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Mengenliste.SelectedIndexChanged
    End Sub

    Private Sub frm_FerndisplayHauptForm_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Arrow keys page only while the matching paging button is visible, so they cannot page
        ' past the ends the buttons allow.
        If e.KeyCode = Keys.Right And btn_rechts.Visible = True Then btn_rechts_Click(sender, e) : Exit Sub
        If e.KeyCode = Keys.Left And btn_links.Visible = True Then btn_links_Click(sender, e) : Exit Sub
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        ' Each click moves the quantity panel 200 pixels left and 100 up, clamped at left 0 and
        ' top 90, e.g. Left 150 becomes -50 and then 0.
        Panel_Mengenliste.Left -= 200 : Panel_Mengenliste.Top -= 100
        If Panel_Mengenliste.Left < 0 Then Panel_Mengenliste.Left = 0
        If Panel_Mengenliste.Top < 90 Then Panel_Mengenliste.Top = 90
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub
End Class
