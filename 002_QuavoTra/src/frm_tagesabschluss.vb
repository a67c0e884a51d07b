' Runs the till's day-end workflow in one form with three modes held in ArtDesTagesabschlusses: 0
' is the interim report, 1 is a new day closing, 2 is a reprint of a stored closing, and -1 means
' nothing is chosen. The interim and closing buttons restore the default details and call
' ErmittleBuchungsDaten, which reads the invoices still carrying TagabNr 0; for mode 1 only, it
' cuts their time span into day slots in TagesabschlussTage, with slot 1 as the next day to close.
' The reprint button lists stored closings instead. RadioAuswahl shows the controls for the mode
' and lets TagesabschlussDruck render into the shared Report control, and the option and printer
' handlers re-render from the Backup_* values while Backup_Titel is not empty. In mode 1 the PDF,
' A4 and receipt buttons render slot 1, write its PDF, may send email and SMS, then display or
' print it, and only after that call VerbucheTagesabschluss, which stamps the rows, stores a
' summary row and rebuilds the day list.
Option Compare Text

#Region "Imports"

Imports System.IO
Imports System.Data.OleDb
Imports System.ComponentModel

#End Region

''' <summary>
''' All state lives in form fields plus shared values such as Backup_Titel and NachdruckTagabNr.
''' Load clears Backup_Titel, and each re-render handler checks it before touching the report, so
''' nothing renders until a mode has produced a report.
''' </summary>
Public Class frm_tagesabschluss

#Region "globale Variablen"

    ' VPE Report control
    Dim Report As New IDEALSoftware.VpeProfessional.VpeControl

    ' Datumswerte für erste und letzte Rechnung im Bericht
    Dim ErsteRechnungTagAb As Date
    ''' <summary>
    ''' Holds the Datum of the last unclosed invoice in invoice-number order. Its partner
    ''' ErsteRechnungTagAb starts as the first invoice's Datum, but the mode-1 day loop overwrites
    ''' it slot by slot. After that loop it holds the unclipped end of the last slot plus one
    ''' millisecond, not the first booking.
    ''' </summary>
    Dim LetzteRechnungTagAb As Date

    ' Merker, zur Behandlung fhlgerichteten ereignissen, wenn das Programm noch im Laden des Formulars ist und noch nichts angezeigt werden kann
    Dim IstInTagLaden As Boolean = False

    ' Art des Bereiches, welcher gedruckt werden soll:
    ' = 0: Zwischenbericht, gültige Datumsangaben werden im Bericht gedruckt, Auswahl der zu druckenden zusätzlichen Details ist verfügbar
    ' = 1: Tagesabschluss, es wird gewährleistet, dass noch nie gedruckte Buchungen ausgedruckt werden können
    ' = 2: Nachdruck alter Tagesabschlüsse, es werden ausschließlich vorhandene und aufgezeichnete Berichtsbereiche und Einstellungen gedruckt
    Dim ArtDesTagesabschlusses As Integer

    ' Wird genau dann True, wenn zurück in die Auswahl der Modi gesprungen werden muss - nur Modus 1:
    Dim TagabAbbruch As Boolean

    ' - Modus "neuer Tagesabschluss" = 1:
    ' Feld für Tage, die nie abgeschlossen wurden, üblicherweise nur ein oder zwei Elemente; bitte setzen Sie die Anzahl einfach hoch, wenn noch höher!
    Structure TageFuerAbschluss
        ' Startdatum / -zeit des Tages
        Public Startdatum As Date
        ''' <summary>
        ''' End of the slot: the configured day-end time for full days, or, for the last slot, the
        ''' Datum of the last unclosed invoice.
        ''' </summary>
        Public Enddatum As Date
        ' Klartextbezeichnung des Tages
        Public KlartextBezeichnung As String
        ''' <summary>
        ''' Consecutive numbers starting at MAX(TagAbNr)+1. If the highest stored number is 41, slot
        ''' 1 gets 42 and slot 2 gets 43.
        ''' </summary>
        Public Tagesabschlussnummer As Integer
        ' Abschluss erfolgt?
        Public Abgeschlossen As Boolean
    End Structure
    ''' <summary>
    ''' Declared as (1000), so it has indices 0 to 1000. The code only uses 1 to 1000, and index 0
    ''' stays empty. Slot 1 is the one the closing buttons book. Reprint mode also overwrites slot
    ''' 1's dates with the stored closing, so slot 1 is only valid for mode 1 right after
    ''' ErmittleBuchungsDaten.
    ''' </summary>
    Public TagesabschlussTage(1000) As TageFuerAbschluss

#End Region

#Region "Tagesabschluss verlassen"

''' <summary>
''' Runs the version and license checks before leaving, then empties the temp folder and purges old
''' remote-display rows. Me.Close comes last, so an exception from the database step stops the form
''' from closing.
''' </summary>
Private Sub btn_verlassen_Click(sender As Object, e As EventArgs) Handles btn_verlassen.Click

    ' Abschlussdatum wird mitverglichen
    If Now > mdl_Hauptmodul.AblaufDatum Then
        ' The expiry branch only informs and opens the update dialog modally. Closing continues
        ' after that dialog returns.
        mdl_AllgemeineFunktionen.MessageboxSelf("Diese Programmversion ist bereits veraltet. Bitte machen Sie ein kostenloses Update.", "Versionsprüfung ergab: Out of Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
        mdl_Datenbank.SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Update automatisch gestartet", "", 0)
        frm_update.ShowDialog()
    End If

    ' Überprüfen, ob die Gültigkeit des Programmes abgelaufen ist
    If (Programmseriennummer.AnzahlVerbleibenderTage < 0) And (Programmseriennummer.Seriennummer <> "11111") Then
        ' A negative remaining-day count is turned into a grace period of 30 days. With
        ' AnzahlVerbleibenderTage = -12, the result is 30 - 12 = 18 days left. At -30 or below the
        ' result is 0 or less, and the demo-only message is shown instead.
        Dim VerbleibendeTage As Integer = 30 - (Programmseriennummer.AnzahlVerbleibenderTage * (-1))
        If VerbleibendeTage > 0 Then
            mdl_AllgemeineFunktionen.MessageboxSelf("Die Gültigkeitsdauer Ihrer Lizenz ist bereits abgelaufen." & vbNewLine & "Erwerben Sie eine Lizenzverlängerung!" & vbNewLine & vbNewLine & "Um einen unterbrechungsfreien Betrieb zu gewährleisten, haben wir das erste Monat der Verlängerung bereits aktiviert." & vbNewLine & vbNewLine & "Sie haben nun noch " & VerbleibendeTage.ToString() & " Tage Zeit die Lizenzverlängerung zu aktivieren!", "Lizenz abgelaufen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Process.Start with a web address opens it in the default browser. Both license
            ' branches open the same page.
            Process.Start("https://www.kassensoftware.example/haendler.asp")
        Else
            mdl_AllgemeineFunktionen.MessageboxSelf("Die Gültigkeitsdauer Ihrer Lizenz ist bereits abgelaufen." & vbNewLine & "Erwerben Sie eine Lizenzverlängerung!" & vbNewLine & "Sie können die Software nur noch als Demoversion verwenden!", "Lizenz abgelaufen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Process.Start("https://www.kassensoftware.example/haendler.asp")
        End If
    End If

    ' Alle temporären Dateien löschen
    LeereTempOrdner()

    ' Ältere Dateien aus Ferndisplay löschen
    Dim conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & System.IO.Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
    ' The remote-display database is opened with Path.Combine and an empty password, unlike the
    ' sales databases, which are opened by plain string concatenation with DatenbankPasswort.
    conn.Open()
    ' Jet date literals go between # signs, and the yyyy-MM-dd HH:mm:ss format keeps them
    ' independent of the culture. Only rows flagged NichtMehrSichtbar and older than exactly 24
    ' hours are deleted: at 10:00 the cut-off is 10:00 on the previous day.
    Dim querystring As String = "DELETE * FROM Ferndisplay WHERE NichtMehrSichtbar=True AND Datum < #" & Now().AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss") & "#;"
    Dim cmd As New OleDbCommand(querystring, conn)
    ' ExecuteNonQuery runs the DELETE directly. There is no Try block, so a missing file or a
    ' locked database raises out of the click handler.
    cmd.ExecuteNonQuery()
    conn.Close()

    ' Formular verlassen
    Me.Close()

End Sub

#End Region

#Region "Anzeige je nach ausgewählter Tagesabschlussart"

''' <summary>
''' Starts by hiding the mode-specific controls and then shows only what the current mode needs.
''' Mode 0 also renders its preview here, while mode 1 relies on the preview ErmittleBuchungsDaten
''' already rendered. With mode -1 every mode block is skipped, so the panels stay hidden, and the
''' employee label and combo keep their previous visibility.
''' </summary>
Public Sub RadioAuswahl()

    ' Alle Aktionsfelder nicht mehr anzeigen
    Panel_Tagab.Visible = False
    ComboBox_Nachdruck.Visible = False
    Panel_Details.Visible = False
    lbl_nachdruck.Visible = False

    ' Zwischenbericht
    If Me.ArtDesTagesabschlusses = 0 Then
        ' Only the interim report offers the employee filter. Modes 1 and 2 hide it again below.
        lbl_Mitarbeiter.Visible = True
        ComboBox_Mitarbeiter.Visible = True
        lbl_nachdruck.Visible = True
        ' Zwischenbericht Komplettdruck
        If ComboBox_Mitarbeiter.Text = "" Then
            ' The range comes from ErmittleBuchungsDaten. In mode 0 that method returns before the
            ' day loop, so ErsteRechnungTagAb still holds the first unclosed booking here.
            lbl_nachdruck.Text = "Buchungen seit dem letzten Abschluss (" & Me.ErsteRechnungTagAb.ToString() & " - " & LetzteRechnungTagAb.ToString() & ")"
            Panel_Details.Visible = True
            ' Lets the label and panel repaint before the possibly slow render starts.
            Application.DoEvents()
            ' Closing number 0 is passed because an interim report belongs to no closing. An empty
            ' employee name with index 0 selects all employees.
            TagesabschlussDruck(Report, panel_vorschau, 0, Me.ErsteRechnungTagAb, LetzteRechnungTagAb,
                                CheckBox_Bondrucker.Checked, "Tageszwischenbericht",
                                ComboBox_Datenbank.Text, ComboBox_drucker.Text, "", 0)
            ' Zwischenbericht nur für einen Bediener drucken
        Else
            ' Same range as the full interim report; only the render call differs, by adding the
            ' employee filter.
            lbl_nachdruck.Text = "Buchungen seit dem letzten Abschluss (" & Me.ErsteRechnungTagAb.ToString() & " - " & LetzteRechnungTagAb.ToString() & ")"
            Panel_Details.Visible = True
            Application.DoEvents()
            ' Passes the chosen name and its zero-based SelectedIndex together, so the combo order
            ' must match whatever list the renderer indexes.
            TagesabschlussDruck(Report, panel_vorschau, 0, Me.ErsteRechnungTagAb, LetzteRechnungTagAb,
                                CheckBox_Bondrucker.Checked, "Mitarbeiterdetailbericht",
                                ComboBox_Datenbank.Text, ComboBox_drucker.Text, ComboBox_Mitarbeiter.Text, ComboBox_Mitarbeiter.SelectedIndex)
        End If
    End If

    ' Tagesabschluss
    If Me.ArtDesTagesabschlusses = 1 Then
        ' Mode 1 renders no preview here. The button handlers call ErmittleBuchungsDaten first,
        ' which renders slot 1.
        lbl_Mitarbeiter.Visible = False
        ComboBox_Mitarbeiter.Visible = False
        Panel_Tagab.Visible = True
        Panel_Details.Visible = True
    End If

    ' Nachdruck
    If Me.ArtDesTagesabschlusses = 2 Then
        ' Reprint hides the details panel until a closing is picked;
        ' ComboBox_Nachdruck_SelectedIndexChanged shows it again.
        lbl_Mitarbeiter.Visible = False
        ComboBox_Mitarbeiter.Visible = False
        ComboBox_Nachdruck.Visible = True
        ' Stays hidden here, because the detail options of a reprint are loaded from the stored
        ' closing rather than chosen by the user.
        Panel_Details.Visible = False
        lbl_nachdruck.Visible = True
        lbl_nachdruck.Text = "Tagesabschluss nachdrucken"
    End If

End Sub

#End Region

#Region "Tagesabschluss beim Start initialisieren"

    ''' <summary>
    ''' Any key typed into the database combo resets its text to Umsaetze.bfp. The sales database
    ''' can therefore only change through list selection, which SelectionChangeCommitted handles.
    ''' </summary>
    Private Sub ComboBox_Datenbank_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_Datenbank.KeyUp
        ' Umsatzdatenbank  muss immer Umsaetze.bfp sein
        ComboBox_Datenbank.Text = "Umsaetze.bfp"
        ' Tagesabschlüsse als Liste laden
        RadioAuswahl()
    End Sub

    ''' <summary>
    ''' Hands the value 120 to the main module's running-time check each time the form closes,
    ''' whichever way it was closed.
    ''' </summary>
    Private Sub frm_tagesabschluss_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mdl_Hauptmodul.PruefeObSoftwareSchonZuLangeLaeuft(120)
    End Sub

    ''' <summary>
    ''' Setting e.Cancel stops the default help-cursor behavior of the title-bar help button, so a
    ''' click opens the form's help by its name instead.
    ''' </summary>
    Private Sub frm_tagesabschluss_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Brings the form into a neutral state: no mode chosen, default details loaded, printers
    ''' restored, and the preview panels hidden. Nothing is rendered until one of the mode buttons
    ''' is pressed.
    ''' </summary>
    Private Sub frm_tagesabschluss_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The detail-options panel is a pop-up that Button_DruckDetailsAuswaehlen toggles, so it
        ' starts closed.
        Panel_DetailPunkte.Visible = False

        ' Wenn das Formular allein gestartet wird, ohne Verwendung im Buchungsprogramm
        If GlobalOffeneTischSummen = 0 Then
            ' A total of 0 is taken to mean the table data was never loaded, for example when the
            ' form is opened on its own. A real zero total just triggers a harmless reload.
            mdl_Datenbank.LadeTischDatenbank(0)
        End If

        ' The title shows the configured day end and the still-unbilled table total with two
        ' decimals, so the user sees both before closing.
        Me.Text = "TorleVia FlexX PRO - Tagesbericht | Eingestelltes Tagesende: " & My.Settings.TagesEnde & " | Noch nicht abgerechnet: " & FormatNumber(GlobalOffeneTischSummen, 2)

        ' The database choice only matters for reprints, so btn_Nachdruck_Click makes it visible
        ' again.
        ComboBox_Datenbank.Visible = False
        Label_ersteZeile.Visible = False
        lbl_Mitarbeiter.Visible = False
        ComboBox_Mitarbeiter.Visible = False
        Label_Titel.Text = "Wählen Sie die Abschlussart"

        ' Positionen der Felder für die Auswahl setzen
        lbl_nachdruck.Left = 12
        lbl_nachdruck.Top = 90
        ComboBox_Nachdruck.Left = 340
        ComboBox_Nachdruck.Top = 90
        Panel_Tagab.Left = 16
        Panel_Tagab.Top = 55

        ' Kein Eintrag ist markiert
        ArtDesTagesabschlusses = -1

        ' Standard Details setzen
        SetzeStandardDetails()

        ' Der Berichtsdruck aus Backupzuständen ist unmöglich
        NachdruckTagabNr = 0
        ' With an empty Backup_Titel, every option, printer and receipt-checkbox handler returns
        ' at once, so no stale report from an earlier session is re-rendered.
        Backup_Titel = ""

        ' Umsatzdatenbanken in die Auswahl laden
        mdl_AllgemeineFunktionen.BefuelleComboMitUmsatzDatenbanken(Me.ComboBox_Datenbank, False)
        ' Die Auswahl der Drucker füllen
        mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(Me.ComboBox_A4)
        ' Only the A4 and receipt combos are filled here. ComboBox_drucker only gets its text from
        ' the settings, and the print buttons later copy one of the other two into it.
        mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(Me.ComboBox_bon)

        ' Zuletzt verwendete Drucker auswählen
        ComboBox_drucker.Text = My.Settings.TagAbDrucker
        ' Restores the printers last used for these reports. The SelectedIndexChanged handlers of
        ' these combos write any later choice back to the settings.
        ComboBox_A4.Text = My.Settings.TagAbDruckerA4
        ComboBox_bon.Text = My.Settings.TagAbDruckerBon

        ' Menüvorgabe aus Settings
        CheckBox_Bondrucker.Checked = My.Settings.BerichtIstBonDrucker

        ' With a single sales database there is nothing to choose, so the combo and its label are
        ' disabled instead of hidden.
        If Me.ComboBox_Datenbank.Items.Count = 1 Then
            Me.ComboBox_Datenbank.Enabled = False
            Me.Label_ersteZeile.Enabled = False
        Else
            Me.ComboBox_Datenbank.Enabled = True
            Me.Label_ersteZeile.Enabled = True
        End If

        ' A day end of 00:01 is treated as not yet configured. The modal dialog sets it, and the
        ' log entry and error-log line then record the value it left behind.
        If My.Settings.TagesEnde = "00:01" Then
            ' Tagesbeginn
            FRM_BuchungsTagBeginnt.ShowDialog()
            mdl_Datenbank.SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Tagesende Zeit auf " & My.Settings.TagesEnde & " gesetzt", "", 0)
            ErrorLog("Tagesende Zeit auf " & My.Settings.TagesEnde & " gesetzt", False)
        End If

        ' Forces the current sales database, whatever the settings or the user left in the combo.
        ComboBox_Datenbank.Text = "Umsaetze.bfp"

        ' For this value of Handelskassenmodus, the table statistics option starts unchecked and
        ' is relabeled as booking statistics.
        If My.Settings.Handelskassenmodus = 3 Then
            Me.CheckBox_Tischstatistik.Checked = False
            Me.CheckBox_Tischstatistik.Text = "Buchungsstatistik drucken"
        End If

        ' Shows the stored maximum; ComboBox_MaxZeichenAmBericht_LostFocus validates and saves any
        ' change.
        ComboBox_MaxZeichenAmBericht.Text = My.Settings.MaxZeichenAmBericht.ToString()

        ' Bedienerauswahl laden, aber keinen Bediener auswählen - wird nur bei weiteren Bediener Auswahl benötigt
        IstInTagLaden = True
        ' IstInTagLaden is raised around filling and clearing the employee combo, so its
        ' SelectedIndexChanged handler does not call RadioAuswahl and render a report while the
        ' form is still loading.
        BefuelleComboMitBediener(ComboBox_Mitarbeiter)
        ComboBox_Mitarbeiter.Text = ""
        IstInTagLaden = False

        ' For this EFSTA_Land value, the extra title is switched on, locked and cleared, and
        ' btn_ok is disabled, because the title text is not typed by the user in this
        ' configuration.
        If My.Settings.EFSTA_Land = 2 Then
            CheckBox_Zusatztitel.Enabled = False
            CheckBox_Zusatztitel.Checked = True
            TextBox_Zusatztitel.Enabled = False
            btn_ok.Enabled = False
            TextBox_Zusatztitel.Text = ""
            CheckBox_Zusatztitel.Text = "TSE Z-Nummer (automatisch):"
        End If

        ' Keine Vorschau ohne werte zulassen
        Panel_Details.Visible = False
        ' Hides the panels again, because RadioAuswahl has not run yet and no values exist for a
        ' preview.
        Panel_Tagab.Visible = False

    End Sub

#End Region

#Region "Datenbankzugriff und Tagesermittlung"

    ' Datenbankzugriff und Tagesermittlung
    Public Sub ErmittleBuchungsDaten()

        ' Kein Tagesbericht wenn offen
        If Report.IsOpen Then
            ' Closes any previous document, so the render that follows starts from an empty report
            ' control.
            Report.CloseDoc()
        End If

        ' Cleared on each run. Only the no-invoices branch sets it, and the mode buttons check it
        ' right after this call.
        TagabAbbruch = False

        ' Anzahl Buchungen ermitteln
        If GetLastRechNr(ComboBox_Datenbank.Text) = 0 Then
            ' Keine Buchungen vorhanden
            MessageboxSelf("Es sind noch keine Buchungen für einen Tagesabschluss oder Tagesbericht vorhanden!", "Keine Buchungen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' GetLastRechNr returning 0 means the database has no invoices at all. The abort flag
            ' makes the calling button handler stop before RadioAuswahl. The cursor is reset here,
            ' because the caller's Exit Sub skips its own reset.
            Me.TagabAbbruch = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The form stays disabled during the queries, and every later exit path turns it back on.
        ' The early exit above comes before this step, so it needs no re-enable.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' The directory and file name are joined without Path.Combine, so FlexX_Datenverzeichnis
        ' must end with a path separator for this path to be valid.
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & mdl_Hauptmodul.DatenbankPasswort & ";")
        Dim SQLcmd As New OleDbCommand
        Dim reader As OleDbDataReader

        ' Anzahl der Rechnungen Roh zählen
        Dim SQLQuery As String = "SELECT COUNT(*) FROM Rechnungen WHERE TagabNr=0"
        Dim cmd As New OleDbCommand(SQLQuery, cn)
        cmd.Connection.Open()
        ' The count is later compared with the running row number to recognise the last row, so it
        ' must match what the reader below returns.
        Dim AnzahlBuchungen As Long = CInt(cmd.ExecuteScalar())
        cmd.Connection.Close()
        cmd.Dispose()

        ' Neue Tagesabschlusssnummer
        SQLQuery = "SELECT MAX(TagAbNr) + 1 AS maxVal FROM Rechnungen"
        ' MAX(TagAbNr)+1 gives the number for the next closing. Unclosed rows carry 0, so they
        ' never raise the maximum.
        Dim cmd3 As New OleDbCommand(SQLQuery, cn)
        cmd3.Connection.Open()
        ' Each query opens and closes the same connection in turn. OleDbConnection allows this as
        ' long as it is closed before the next Open.
        Dim maxTAB As Integer = cmd3.ExecuteScalar()
        cmd3.Connection.Close()
        cmd3.Dispose()

        SQLcmd.Connection = cn
        ' Ordering by invoice number rather than by date means first and last are the lowest and
        ' highest open invoice numbers. Their Datum values bound the span even if the clock was
        ' wrong for some bookings in between.
        SQLcmd.CommandText = "SELECT * FROM Rechnungen WHERE TagabNr=0 ORDER by Rechnungsnummer"

        cn.Open()
        reader = SQLcmd.ExecuteReader()
        ' Datum der ersten Zeile ist gleich dem ersten Buchungszeitpunkt
        Dim Buchung As Long = 1
        ' Only the first and the last rows matter. With three open invoices, row 1 sets
        ' ErsteRechnungTagAb and row 3, where Buchung equals AnzahlBuchungen, sets
        ' LetzteRechnungTagAb.
        While reader.Read()
            If Buchung = 1 Then
                ' The value is read as a string and converted back to Date implicitly, so the
                ' conversion follows the current culture's date format.
                ErsteRechnungTagAb = reader("Datum").ToString
            End If
            If Buchung = AnzahlBuchungen Then
                LetzteRechnungTagAb = reader("Datum").ToString
            End If
            Buchung = Buchung + 1
        End While
        reader.Close()

        cn.Close()

        ' Invoices exist, but all are already closed. The mode is reset to -1 so RadioAuswahl
        ' hides every panel. TagabAbbruch stays False, so the caller still goes on to RadioAuswahl
        ' with that mode.
        If AnzahlBuchungen = 0 Then
            ' Keine Umsätze vorhanden
            Label_Titel.Text = "Keine offenen Berichte verfügbar"
            ArtDesTagesabschlusses = -1
            RadioAuswahl()
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If

        ' Die Tage werden nur für den Tagesabschluss ermittelt
        If ArtDesTagesabschlusses <> 1 Then
            ' Interim reports and reprints only need the first and last booking times, so the day
            ' splitting below runs only for a new closing.
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If

        ' A provisional text covering the whole open span. It is replaced after the loop by the
        ' entry for slot 1.
        ComboBox_nachtraeglich.Text = ErsteRechnungTagAb.ToString() & " - " & LetzteRechnungTagAb.ToShortDateString() & " " & My.Settings.TagesEnde

        ' letztertagesende is the day-end time on the date of the current slot's start, and
        ' TagesendeDatum is the end actually used for that slot.
        Dim letztertagesende As DateTime
        Dim TagesendeDatum As DateTime

        ' Für alte Arrays an Tagen löschen - Das Array muss neu aufgebaut werden
        Me.TagesabschlussTage = New TageFuerAbschluss(1000) {}
        ' Zählvariable für Tagesabschlussnummer
        Dim Tagesabschlussnummer As Integer = maxTAB
        ' The list is rebuilt from scratch, so each entry index i-1 matches array slot i, which
        ' ComboBox_nachtraeglich_SelectionChangeCommitted relies on.
        ComboBox_nachtraeglich.Items.Clear()
        ' Stays 0 unless the loop reaches a slot that covers the last booking. With more than 1000
        ' open day slots the loop ends without that, and the labels below report 0 days.
        Dim TagesaschlüsseGefunden As Integer

        ' Noch nicht abgeschlossene Tage ermitteln
        For i As Integer = 1 To 1000
            ' Tagesende am Tag der ersten Buchung
            letztertagesende = Date.Parse(Me.ErsteRechnungTagAb.ToShortDateString & " " & My.Settings.TagesEnde)
            ' Liegt die Buchung nach dem Tagesende, endet der Tag erst am Tagesende des Folgetages
            If Me.ErsteRechnungTagAb > letztertagesende Then
                ' DateAdd with "d" adds one calendar day. Example with a 04:00 day end and a first
                ' booking at 22:15: the same date's 04:00 has passed, so the slot ends at 04:00 on
                ' the next date. A booking at exactly 04:00 stays in the same date's slot, because
                ' the comparison is strict.
                TagesendeDatum = DateAdd("d", 1, letztertagesende)
            Else
                ' Sonst endet der Tag am Tagesende desselben Datums
                TagesendeDatum = letztertagesende
            End If
            ' Tag im Array eintragen
            TagesabschlussTage(i).Startdatum = Me.ErsteRechnungTagAb
            ' Each slot starts where the previous one ended plus one millisecond, so consecutive
            ' slots never overlap.
            TagesabschlussTage(i).Enddatum = TagesendeDatum
            ' Numbers are handed out in slot order, so closing slot 1 first keeps the stored
            ' closing numbers ascending.
            TagesabschlussTage(i).Tagesabschlussnummer = Tagesabschlussnummer
            ' Tagesabschlussnummer hochzählen
            Tagesabschlussnummer = Tagesabschlussnummer + 1
            ' Der nächste Tag beginnt direkt nach dem Tagesende
            Me.ErsteRechnungTagAb = TagesabschlussTage(i).Enddatum.AddMilliseconds(1)
            ' Tagesende ist nach der letzten Rechnung - letzter Tag, Ende auf die letzte Buchung setzen
            If TagesabschlussTage(i).Enddatum >= LetzteRechnungTagAb Then
                ' Continuing the example, with the last booking at 15:30 on the next date: slot 1
                ' ends at 04:00 on that date, which is before 15:30. Slot 2 would end at 04:00 a
                ' day later, so it is clipped to 15:30, and the result is two slots.
                TagesabschlussTage(i).Enddatum = LetzteRechnungTagAb
                ' Only the final slot sets this, so the count of listed days equals the index of
                ' the slot that reached the last booking.
                TagesaschlüsseGefunden = i
                ' The entry format "number | start - end" is the same one the other slots use, so
                ' the list shows every open day including the clipped last one.
                ComboBox_nachtraeglich.Items.Add(TagesabschlussTage(i).Tagesabschlussnummer.ToString() & " | " & TagesabschlussTage(i).Startdatum.ToString() & " - " & TagesabschlussTage(i).Enddatum.ToString())
                ' und Schleife für Buchung abbrechen
                Exit For
            Else
                ' Full days are listed but not booked here. Each closing run books only slot 1,
                ' and the rebuild afterwards moves the next day into slot 1.
                ComboBox_nachtraeglich.Items.Add(TagesabschlussTage(i).Tagesabschlussnummer.ToString() & " | " & TagesabschlussTage(i).Startdatum.ToString() & " - " & TagesabschlussTage(i).Enddatum.ToString())
            End If
        Next
        ' Ersten Eintrag auch als Text einsetzen
        ComboBox_nachtraeglich.Text = TagesabschlussTage(1).Tagesabschlussnummer.ToString() & " | " & TagesabschlussTage(1).Startdatum.ToString() & " - " & TagesabschlussTage(1).Enddatum.ToString()

        ' Picks the singular or plural wording, so one open day reads "Tag" and any other count
        ' reads "Tage".
        If TagesaschlüsseGefunden = 1 Then
            LBL_Nachträglich.Text = TagesaschlüsseGefunden.ToString() & " noch nicht abgeschlossener Tag:"
        Else
            LBL_Nachträglich.Text = TagesaschlüsseGefunden.ToString() & " noch nicht abgeschlossene Tage:"
        End If


        ' The instruction text always names slot 1, because the print buttons close only that
        ' slot, whatever entry the user previews in the list.
        Label_NaechsterTagab.Text = "Tagesabschluss Nr. " & TagesabschlussTage(1).Tagesabschlussnummer.ToString() & " starten: " & vbNewLine & "von: " & TagesabschlussTage(1).Startdatum.ToString() & vbNewLine & "bis: " & TagesabschlussTage(1).Enddatum.ToString() & vbNewLine & "Um den Abschluss zu starten den Button PDF, A4 oder Bondrucker wählen:"

        ' The method has already returned for every mode except 1, so this condition always holds
        ' here and slot 1 is always rendered as the closing preview.
        If ArtDesTagesabschlusses <> 0 Then
            TagesabschlussDruck(Report, panel_vorschau, TagesabschlussTage(1).Tagesabschlussnummer, TagesabschlussTage(1).Startdatum, TagesabschlussTage(1).Enddatum, CheckBox_Bondrucker.Checked, "Tagesabschluss Vorschau", ComboBox_Datenbank.Text, ComboBox_drucker.Text, "", 0)
        End If

        ' Restores the cursor and the form disabled above. The zero-count and non-closing exits do
        ' the same before returning.
        Me.Cursor = Cursors.Default
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' In reprint mode the list of stored closings must come from the newly chosen database before
    ''' RadioAuswahl shows it; the other modes only re-render.
    ''' </summary>
    Private Sub ComboBox_Datenbank_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Datenbank.SelectionChangeCommitted
        If ArtDesTagesabschlusses = 2 Then
            BefuelleComboMitTagesabschluessen(ComboBox_Nachdruck, ComboBox_Datenbank.Text, False, False)
        End If
        RadioAuswahl()
    End Sub

#End Region

#Region "Ansicht drucken"

    ' Vorschaudokument drucken
    Public Sub AnsichtDrucken()

        ' Prüfen, ob der konfigurierte Drucker vorhanden ist
        If Not PrinterExists(ComboBox_drucker.Text) Then
            ' Stops before touching the report device when the chosen printer name is not
            ' installed, so nothing is printed and no log entry is written.
            MessageboxSelf("Der gewählte Drucker '" & ComboBox_drucker.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_drucker.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Drucker wählen
        Report.Device = ComboBox_drucker.Text

        ' Papierformat des Bondruckers prüfen
        If CheckBox_Bondrucker.Checked And CDbl(Report.DevPhysPageHeight.ToString) < 100 Then
            ' The report control reports the device's physical page height. Below 100, a
            ' receipt-layout report may be cut off, so the user is warned, but printing still goes
            ' ahead.
            MessageboxSelf("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit der vollständige Report gedruckt werden kann!" & vbNewLine & vbNewLine & "Möglicherweise wird dieser Report nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Output ausdrucken
        Report.PrintDoc(False)

        ' The log entry records GlobalGesamtBerichtsSumme with a mode-specific text. Any mode
        ' other than 0 and 1, including 2, falls into the reprint wording.
        If ArtDesTagesabschlusses = 0 Then
            ' Protokolleintrag
            mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, GlobalGesamtBerichtsSumme, BedienerIndex, 0, "Zwischenbericht " & Me.ErsteRechnungTagAb.ToString() & " - " & LetzteRechnungTagAb.ToString(), 0, 0)
        ElseIf ArtDesTagesabschlusses = 1 Then
            mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, GlobalGesamtBerichtsSumme, BedienerIndex, 0, "Tagesabschluss Vorschau " & ComboBox_nachtraeglich.Text, 0, 0)
        Else
            mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, GlobalGesamtBerichtsSumme, BedienerIndex, 0, "Nachdruck " & ComboBox_Nachdruck.Text, 0, 0)
        End If

        ' Only the interim report gets the reminder that printing it does not close the day.
        If ArtDesTagesabschlusses = 0 Then
            MessageboxSelf("Bitte beachten Sie, dass dies noch" & vbNewLine & vbNewLine & "### KEIN TAGESABSCHLUSS ###" & vbNewLine & vbNewLine & "ist, sondern nur eine Vorinformation. Um den Tagesabschluss zu starten klicken Sie auf die große rote Taste 'Tagesabschluss'.", "Dies ist noch kein Tagesabschluss", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged, so only a user's click saves the setting and
    ''' re-renders. The places that set Checked in code, such as the print buttons, do not trigger
    ''' this.
    ''' </summary>
    Private Sub CheckBox_Bondrucker_Click(sender As Object, e As EventArgs) Handles CheckBox_Bondrucker.Click
        My.Settings.BerichtIstBonDrucker = CheckBox_Bondrucker.Checked
        ' Wenn noch kein Bericht aufgezeichnet ist, kein Bericht gestartet
        If Backup_Titel = "" Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Re-renders with the recorded number, range and title, keeping the current employee
        ' filter, so switching between receipt and A4 layout changes only the format.
        TagesabschlussDruck(Report, panel_vorschau, Backup_TagabNummer, Backup_StartTAZeit, Backup_EndTaZeit, CheckBox_Bondrucker.Checked, Backup_Titel, ComboBox_Datenbank.Text, ComboBox_drucker.Text, ComboBox_Mitarbeiter.Text, ComboBox_Mitarbeiter.SelectedIndex)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CheckBox_Bondrucker_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Bondrucker.CheckedChanged
        ' wurde im Click ausprogrammiert
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox_nachtraeglich_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_nachtraeglich.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' SelectedIndex is zero-based while the day array starts at 1, so entry 0 maps to slot 1 and
    ''' entry 2 to slot 3. This only changes the preview, because the print buttons always book slot
    ''' 1.
    ''' </summary>
    Private Sub ComboBox_nachtraeglich_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_nachtraeglich.SelectionChangeCommitted

        Dim neueAuswahl As Integer = ComboBox_nachtraeglich.SelectedIndex + 1
        TagesabschlussDruck(Report, panel_vorschau, TagesabschlussTage(neueAuswahl).Tagesabschlussnummer, TagesabschlussTage(neueAuswahl).Startdatum, TagesabschlussTage(neueAuswahl).Enddatum, CheckBox_Bondrucker.Checked, "Tagesabschluss Vorschau", ComboBox_Datenbank.Text, ComboBox_drucker.Text, "", 0)

    End Sub

    ''' <summary>
    ''' Outside mode 1 the current preview is exported and shown without touching the database. In
    ''' mode 1 the A4 layout of slot 1 is exported, optionally mailed and texted, shown, and then
    ''' booked.
    ''' </summary>
    Private Sub btn_DruckPDF_Click(sender As Object, e As EventArgs) Handles btn_DruckPDF.Click
        ' Ist ein Tagesabschluss?
        If ArtDesTagesabschlusses <> 1 Then

            ' Kein Tagesabschluss
            Report.WriteDoc(System.IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"))
            ' Only the interim report gets the reminder, so a reprint is exported without it.
            If ArtDesTagesabschlusses = 0 Then
                MessageboxSelf("Bitte beachten Sie, dass dies noch" & vbNewLine & vbNewLine & "### KEIN TAGESABSCHLUSS ###" & vbNewLine & vbNewLine & "ist, sondern nur eine Vorinformation. Um den Tagesabschluss zu starten klicken Sie auf die große rote Taste 'Tagesabschluss'.", "Dies ist noch kein Tagesabschluss", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Outside mode 1 every export goes to the same temp.pdf, which is overwritten each
            ' time.
            ZeigePDF(System.IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), Me.Report)

        Else

            ' Der es ist ein Tagesabschluss, der durchgeführt werden kann!
            ' Zuerst testen, ob die Systemzeit richtig ist
            If btn_problem.Visible = True Then
                ' A visible btn_problem is taken as a sign of bookings with a wrong system time.
                ' The closing is refused, the refusal is logged, and btn_verlassen.PerformClick
                ' runs the whole leave routine, which closes the form.
                MessageboxSelf("Achtung! Sie haben Buchungen mit falschem Datum und falscher Uhrzeit im System - Windows-Zeitfehler!" & vbNewLine & vbNewLine & "Sie müssen eine Rechnung mit einem korrekten Zeitstempel erstellen. Danach können Sie einen Tagesabschluss starten. Für den 'falschen' Zeitraum wird zusätzlich ein Tagesabschluss erstellt!" & vbNewLine & vbNewLine & "Bis zur Problemlösung (Windows Uhrzeit richtig stellen und eine Rechnung erstellen) können Sie keinen Tagesabschluss machen!", "Eingreifen erforderlich - Windows Zeit falsch!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "Tagesabschluss Meldung falscher Zeitstempel", 0, 0)
                btn_problem.Visible = False
                btn_verlassen.PerformClick()
                Exit Sub
            End If

            ' Wenn es noch offene Tischrechnungen gibt und die Einstellung für die automatische Verbuchung aller offenen Tischrechnungen nicht gesetzt ist
            mdl_Datenbank.LadeTischDatenbank(0)
            ' The table totals are reloaded just before this check, so the prompt shows the
            ' current open amount. Answering No exits before the form is disabled, so nothing is
            ' booked and nothing needs re-enabling.
            If GlobalOffeneTischSummen <> 0 And My.Settings.OffeneTischeAmTagesabschluss = False Then
                If MessageboxSelf("Es sind noch offene Rechnungen in der Höhe von " & FormatNumber(GlobalOffeneTischSummen, 2) & " im System vorhanden. Sie können den Tagesabschluss aber auch mit noch offenen Rechnungen durchführen." & vbNewLine & vbNewLine & "Tagesabschluss durchführen?", "Hinweis", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Kept disabled until booking is done, so a second click cannot start a second closing
            ' of the same slot.
            Me.Enabled = False

            ' Der Tagesabschluss als PDF wird im A4 Format erstellt
            CheckBox_Bondrucker.Checked = False
            ' The number is taken before booking, because VerbucheTagesabschluss rebuilds the
            ' array and slot 1 then holds the next day.
            Dim AktuelleTagesabschlussnummer As Long = TagesabschlussTage(1).Tagesabschlussnummer
            ' Unchecking the box in code does not fire its Click handler, so the saved layout
            ' setting stays as it was while this PDF uses the A4 layout.
            TagesabschlussDruck(Report, panel_vorschau, AktuelleTagesabschlussnummer, TagesabschlussTage(1).Startdatum, TagesabschlussTage(1).Enddatum, CheckBox_Bondrucker.Checked, "Tagesabschluss", ComboBox_Datenbank.Text, ComboBox_drucker.Text, "", 0)
            ' Druck eines Tagesabschlusses gestartet
            Report.WriteDoc(System.IO.Path.Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "PDF", "Tagesabschluss_" & AktuelleTagesabschlussnummer.ToString() & ".pdf"))

            ' Emailversand
            If My.Settings.EmailAktiv And My.Settings.EmailBerichte Then
                ' The mail gets a timestamped subject and a body naming the closing number, and
                ' the Report object itself is passed as the content to send.
                Emailversand(Report, My.Settings.EmailEmpfaenger, False, My.Settings.EmailCC, My.Settings.EmailBCC, "TorleVia FlexX PRO Tagesabschluss Email " & Now.ToString() & " " & My.Settings.EmailBetreffZusatz, "Anbei der Tagesabschluss Nr." & AktuelleTagesabschlussnummer.ToString() & " von Kasse " & My.Settings.Stationskennung & vbNewLine & My.Settings.EmailTextZusatz, "TagesabschlussNr" & AktuelleTagesabschlussnummer.ToString())
                ' Any message left in EmailFehlermeldung is shown, but the closing goes on either
                ' way.
                If EmailFehlermeldung <> "" Then MessageboxSelf(EmailFehlermeldung, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' SMS Versand
            If My.Settings.SMSAPI <> "" And My.Settings.SMSTagab = True Then
                ' The text message carries the closing number, the currency code and
                ' GlobalGesamtBerichtsSumme with two decimals. It is only built when an SMS API is
                ' set and SMSTagab is on.
                Dim teststring As String = "Tagesabschluss Nr. " & AktuelleTagesabschlussnummer.ToString() & " von Kasse " & Programmseriennummer.Prefix5Stellig.ToString() & ": " & vbNewLine & vbNewLine & My.Settings.Waehrungskuerzel & " " & FormatNumber(GlobalGesamtBerichtsSumme, 2) & vbNewLine & vbNewLine & "Gesendet mit TorleVia FlexX PRO am " & Now.ToString()
                Dim result As String = SendeSMS(My.Settings.SMSEmpfaenger, My.Settings.SMSAbsender, teststring)
            End If

            ' PDF automatisch anzeigen
            ZeigePDF(System.IO.Path.Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "PDF", "Tagesabschluss_" & AktuelleTagesabschlussnummer.ToString() & ".pdf"), Me.Report)

            ' Tagesabschluss verbuchen, Rückgabe ist die Gesamtsumme
            Dim AbgeschlossenerTag As TageFuerAbschluss = TagesabschlussTage(1)
            ' The return value is the summed cash and non-cash amount of the booked invoices,
            ' despite this variable's name, and it goes into the log entry as the amount.
            Dim AnzahlRechnungen As Double = VerbucheTagesabschluss()

            ' TageFuerAbschluss is a Structure, so AbgeschlossenerTag is a copy taken before
            ' booking and still holds the closed day's dates here. With EFSTA active for this
            ' country value, the entry also carries EFSTA_D_TRA(1).ZI.
            If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, AnzahlRechnungen, BedienerIndex, 0, "Tagesabschluss PDF " & AbgeschlossenerTag.Startdatum.ToString() & " - " & AbgeschlossenerTag.Enddatum.ToString() & " / TSE-Z-Nummer: " & EFSTA_D_TRA(1).ZI, AktuelleTagesabschlussnummer, 0)
            Else
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, AnzahlRechnungen, BedienerIndex, 0, "Tagesabschluss PDF " & AbgeschlossenerTag.Startdatum.ToString() & " - " & AbgeschlossenerTag.Enddatum.ToString(), AktuelleTagesabschlussnummer, 0)
            End If

            ' VerbucheTagesabschluss already re-enabled the form, so this second enable only
            ' confirms the state after the log entry.
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Outside mode 1 this switches the report to the receipt printer and layout, re-renders the
    ''' recorded report and prints it through AnsichtDrucken. In mode 1 it closes slot 1 on the
    ''' receipt printer.
    ''' </summary>
    Private Sub btn_DruckBondrucker_Click(sender As Object, e As EventArgs) Handles btn_DruckBondrucker.Click
        ' Ist ein Tagesabschluss?
        If ArtDesTagesabschlusses <> 1 Then

            ' AnsichtDrucken prints on ComboBox_drucker, so the receipt printer is copied there
            ' first.
            ComboBox_drucker.Text = ComboBox_bon.Text

            ' Den Bericht Ausdruck als Bondrucker Report einstellen
            If Not CheckBox_Bondrucker.Checked Then
                ' Because Checked is set in code, the Click handler does not run, so the setting
                ' is saved here directly.
                CheckBox_Bondrucker.Checked = True
                My.Settings.BerichtIstBonDrucker = True
            End If
            ' Wenn noch kein Bericht aufgezeichnet ist, kein Bericht gestartet
            If Backup_Titel = "" Then Exit Sub

            ' Re-rendering is needed, because the receipt layout differs from whatever the preview
            ' showed before.
            TagesabschlussDruck(Report, panel_vorschau, Backup_TagabNummer, Backup_StartTAZeit, Backup_EndTaZeit, CheckBox_Bondrucker.Checked, Backup_Titel, ComboBox_Datenbank.Text, ComboBox_drucker.Text, ComboBox_Mitarbeiter.Text, ComboBox_Mitarbeiter.SelectedIndex)

            ' Report Druck ausführen
            AnsichtDrucken()

        Else
            ' Der es ist ein Tagesabschluss, der durchgeführt werden kann!
            ' Zuerst testen, ob die Systemzeit richtig ist
            If btn_problem.Visible = True Then
                ' Same wrong-clock guard as the PDF path: the closing is refused, logged and the
                ' form is left.
                MessageboxSelf("Achtung! Sie haben Buchungen mit falschem Datum und falscher Uhrzeit im System - Windows-Zeitfehler!" & vbNewLine & vbNewLine & "Sie müssen eine Rechnung mit einem korrekten Zeitstempel erstellen. Danach können Sie einen Tagesabschluss starten. Für den 'falschen' Zeitraum wird zusätzlich ein Tagesabschluss erstellt!" & vbNewLine & vbNewLine & "Bis zur Problemlösung (Windows Uhrzeit richtig stellen und eine Rechnung erstellen) können Sie keinen Tagesabschluss machen!", "Eingreifen erforderlich - Windows Zeit falsch!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "Tagesabschluss Meldung falscher Zeitstempel", 0, 0)
                btn_problem.Visible = False
                btn_verlassen.PerformClick()
                Exit Sub
            End If

            ' Wenn es noch offene Tischrechnungen gibt und die Einstellung für die automatische Verbuchung aller offenen Tischrechnungen nicht gesetzt ist
            mdl_Datenbank.LadeTischDatenbank(0)
            ' Reloads table totals first, so the prompt reflects any tables billed since the form
            ' opened.
            If GlobalOffeneTischSummen <> 0 And My.Settings.OffeneTischeAmTagesabschluss = False Then
                If MessageboxSelf("Es sind noch offene Rechnungen in der Höhe von " & FormatNumber(GlobalOffeneTischSummen, 2) & " im System vorhanden. Sie können den Tagesabschluss aber auch mit noch offenen Rechnungen durchführen." & vbNewLine & vbNewLine & "Tagesabschluss durchführen?", "Hinweis", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Druck eines Tagesabschlusses gestartet
            ' Ausdruck
            Me.Enabled = False

            ' Prüfen, ob der konfigurierte Drucker vorhanden ist
            If Not PrinterExists(ComboBox_bon.Text) Then
                ' This printer check comes after the form is disabled, so it re-enables the form
                ' itself before leaving.
                MessageboxSelf("Der gewählte Drucker '" & ComboBox_bon.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_bon.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Enabled = True
                Exit Sub
            End If

            ' The number is captured before booking shifts slot 1 to the next day.
            Dim AktuelleTagesabschlussnummer As Long = TagesabschlussTage(1).Tagesabschlussnummer
            CheckBox_Bondrucker.Checked = True ' Report ohne Unterstreichung auf Bondrucker
            ' The receipt printer is passed directly rather than ComboBox_drucker, so the closing
            ' renders for that device even if the preview used another.
            TagesabschlussDruck(Report, panel_vorschau, AktuelleTagesabschlussnummer, TagesabschlussTage(1).Startdatum, TagesabschlussTage(1).Enddatum, CheckBox_Bondrucker.Checked, "Tagesabschluss", ComboBox_Datenbank.Text, ComboBox_bon.Text, "", 0)
            ' The PDF copy is written for each closing, whichever output was chosen, under a name
            ' made from the closing number.
            Report.WriteDoc(System.IO.Path.Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "PDF", "Tagesabschluss_" & AktuelleTagesabschlussnummer.ToString() & ".pdf"))

            ' Drucker wählen
            Report.Device = ComboBox_bon.Text

            ' The device is set just before this check, so the page height read is that of the
            ' receipt printer.
            If CheckBox_Bondrucker.Checked And CDbl(Report.DevPhysPageHeight.ToString) < 100 Then
                MessageboxSelf("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit der vollständige Report gedruckt werden kann!" & vbNewLine & vbNewLine & "Möglicherweise wird dieser Report nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Emailversand
            If My.Settings.EmailAktiv And My.Settings.EmailBerichte Then
                ' The same mail content as the PDF path, sent before the paper is printed.
                Emailversand(Report, My.Settings.EmailEmpfaenger, False, My.Settings.EmailCC, My.Settings.EmailBCC, "TorleVia FlexX PRO Tagesabschluss Email " & Now.ToString() & " " & My.Settings.EmailBetreffZusatz, "Anbei der Tagesabschluss Nr." & AktuelleTagesabschlussnummer.ToString() & " von Kasse " & My.Settings.Stationskennung & vbNewLine & My.Settings.EmailTextZusatz, "TagesabschlussNr" & AktuelleTagesabschlussnummer.ToString())
                If EmailFehlermeldung <> "" Then MessageboxSelf(EmailFehlermeldung, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' SMS Versand
            If My.Settings.SMSAPI <> "" And My.Settings.SMSTagab = True Then
                ' Same SMS text as the other closing paths, built only when an SMS API and
                ' SMSTagab are set.
                Dim teststring As String = "Tagesabschluss Nr. " & AktuelleTagesabschlussnummer.ToString() & " von Kasse " & Programmseriennummer.Prefix5Stellig.ToString() & ": " & vbNewLine & vbNewLine & My.Settings.Waehrungskuerzel & " " & FormatNumber(GlobalGesamtBerichtsSumme, 2) & vbNewLine & vbNewLine & "Gesendet mit TorleVia FlexX PRO am " & Now.ToString()
                Dim result As String = SendeSMS(My.Settings.SMSEmpfaenger, My.Settings.SMSAbsender, teststring)
            End If

            ' Report ausdrucken
            Report.PrintDoc(False)

            ' Tagesabschluss verbuchen, Rückgabe ist die Gesamtsumme
            Dim AbgeschlossenerTag As TageFuerAbschluss = TagesabschlussTage(1)
            ' Printing happens before booking. If PrintDoc throws, VerbucheTagesabschluss is not
            ' reached and the day stays open with TagabNr 0.
            Dim Rechnungen As Double = VerbucheTagesabschluss()

            ' The log entry uses the copy of slot 1 taken before booking, labeled BON, with the
            ' TSE number added under the same EFSTA condition.
            If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, Rechnungen, BedienerIndex, 0, "Tagesabschluss BON " & AbgeschlossenerTag.Startdatum.ToString() & " - " & AbgeschlossenerTag.Enddatum.ToString() & " / TSE-Z-Nummer: " & EFSTA_D_TRA(1).ZI, AktuelleTagesabschlussnummer, 0)
            Else
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, Rechnungen, BedienerIndex, 0, "Tagesabschluss BON " & AbgeschlossenerTag.Startdatum.ToString() & " - " & AbgeschlossenerTag.Enddatum.ToString(), AktuelleTagesabschlussnummer, 0)
            End If

            ' Re-enables the form after the log entry. The booking call already enabled it once.
            Me.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Mirrors the receipt button for the A4 printer. Outside mode 1 it reprints the recorded
    ''' report in A4 layout; in mode 1 it closes slot 1 on the A4 printer.
    ''' </summary>
    Private Sub btn_DruckA4_Click(sender As Object, e As EventArgs) Handles btn_DruckA4.Click
        ' Ist ein Tagesabschluss?
        ComboBox_drucker.Text = ComboBox_A4.Text

        ' The outer assignment sets ComboBox_drucker in both branches. The one inside this branch
        ' repeats it before the re-render.
        If ArtDesTagesabschlusses <> 1 Then
            ComboBox_drucker.Text = ComboBox_A4.Text
            ' Den Bericht Ausdruck als A4 Report einstellen
            If CheckBox_Bondrucker.Checked Then
                ' Set in code, so the receipt checkbox's Click handler does not save the setting;
                ' this is done here.
                CheckBox_Bondrucker.Checked = False
                My.Settings.BerichtIstBonDrucker = False
            End If
            ' Wenn noch kein Bericht aufgezeichnet ist, kein Bericht gestartet
            If Backup_Titel = "" Then Exit Sub

            ' The layout changes from receipt to A4, so the recorded report is rendered again
            ' before AnsichtDrucken prints it.
            TagesabschlussDruck(Report, panel_vorschau, Backup_TagabNummer, Backup_StartTAZeit, Backup_EndTaZeit, CheckBox_Bondrucker.Checked, Backup_Titel, ComboBox_Datenbank.Text, ComboBox_drucker.Text, ComboBox_Mitarbeiter.Text, ComboBox_Mitarbeiter.SelectedIndex)

            ' Report Druck ausführen
            AnsichtDrucken()

        Else
            ' Der es ist ein Tagesabschluss, der durchgeführt werden kann!
            ' Zuerst testen, ob die Systemzeit richtig ist
            If btn_problem.Visible = True Then
                ' Same wrong-clock guard as the other closing paths; the form closes through the
                ' leave button.
                MessageboxSelf("Achtung! Sie haben Buchungen mit falschem Datum und falscher Uhrzeit im System - Windows-Zeitfehler!" & vbNewLine & vbNewLine & "Sie müssen eine Rechnung mit einem korrekten Zeitstempel erstellen. Danach können Sie einen Tagesabschluss starten. Für den 'falschen' Zeitraum wird zusätzlich ein Tagesabschluss erstellt!" & vbNewLine & vbNewLine & "Bis zur Problemlösung (Windows Uhrzeit richtig stellen und eine Rechnung erstellen) können Sie keinen Tagesabschluss machen!", "Eingreifen erforderlich - Windows Zeit falsch!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "Tagesabschluss Meldung falscher Zeitstempel", 0, 0)
                btn_problem.Visible = False
                btn_verlassen.PerformClick()
                Exit Sub
            End If

            ' Wenn es noch offene Tischrechnungen gibt und die Einstellung für die automatische Verbuchung aller offenen Tischrechnungen nicht gesetzt ist
            mdl_Datenbank.LadeTischDatenbank(0)
            ' The open-table amount is read from the main module after a fresh reload, and only a
            ' No answer stops the closing.
            If mdl_Hauptmodul.GlobalOffeneTischSummen <> 0 And My.Settings.OffeneTischeAmTagesabschluss = False Then
                If MessageboxSelf("Es sind noch offene Rechnungen in der Höhe von " & FormatNumber(mdl_Hauptmodul.GlobalOffeneTischSummen, 2) & " im System vorhanden. Sie können den Tagesabschluss aber auch mit noch offenen Rechnungen durchführen." & vbNewLine & vbNewLine & "Tagesabschluss durchführen?", "Hinweis", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Druck eines Tagesabschlusses gestartet
            ' Ausdruck
            Me.Enabled = False

            ' Prüfen, ob der konfigurierte Drucker vorhanden ist
            If Not PrinterExists(ComboBox_A4.Text) Then
                ' The form is re-enabled before this exit, because it was disabled just before the
                ' check.
                MessageboxSelf("Der gewählte Drucker '" & ComboBox_A4.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_A4.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Enabled = True
                Exit Sub
            End If

            ' Captured before booking, for the same reason as in the other two closing paths.
            Dim AktuelleTagesabschlussnummer As Long = TagesabschlussTage(1).Tagesabschlussnummer
            CheckBox_Bondrucker.Checked = False ' kein Report auf Bondrucker drucken
            ' Renders with the A4 printer passed explicitly, and with the box set in code so its
            ' Click handler stays silent.
            TagesabschlussDruck(Report, panel_vorschau, AktuelleTagesabschlussnummer, TagesabschlussTage(1).Startdatum, TagesabschlussTage(1).Enddatum, CheckBox_Bondrucker.Checked, "Tagesabschluss", ComboBox_Datenbank.Text, ComboBox_A4.Text, "", 0)
            ' PDF Versand und Druck benötigt eine separate PDF Datei
            Report.WriteDoc(System.IO.Path.Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "PDF", "Tagesabschluss_" & AktuelleTagesabschlussnummer.ToString() & ".pdf"))

            ' Set after the PDF is written, so PrintDoc below goes to the A4 printer.
            Report.Device = ComboBox_A4.Text

            ' Emailversand
            If My.Settings.EmailAktiv And My.Settings.EmailBerichte Then
                ' Same mail content as the other closing paths, sent before printing.
                Emailversand(Report, My.Settings.EmailEmpfaenger, False, My.Settings.EmailCC, My.Settings.EmailBCC, "TorleVia FlexX PRO Tagesabschluss Email " & Now.ToString() & " " & My.Settings.EmailBetreffZusatz, "Anbei der Tagesabschluss Nr." & AktuelleTagesabschlussnummer.ToString() & " von Kasse " & My.Settings.Stationskennung & vbNewLine & My.Settings.EmailTextZusatz, "TagesabschlussNr" & AktuelleTagesabschlussnummer.ToString())
                If EmailFehlermeldung <> "" Then MessageboxSelf(EmailFehlermeldung, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' SMS Versand
            If My.Settings.SMSAPI <> "" And My.Settings.SMSTagab = True Then
                ' The SMS goes out before the paper print and the booking, with the number
                ' captured earlier.
                Dim teststring As String = "Tagesabschluss Nr. " & AktuelleTagesabschlussnummer.ToString() & " von Kasse " & Programmseriennummer.Prefix5Stellig.ToString() & ": " & vbNewLine & vbNewLine & My.Settings.Waehrungskuerzel & " " & FormatNumber(GlobalGesamtBerichtsSumme, 2) & vbNewLine & vbNewLine & "Gesendet mit TorleVia FlexX PRO am " & Now.ToString()
                Dim result As String = SendeSMS(My.Settings.SMSEmpfaenger, My.Settings.SMSAbsender, teststring)
            End If

            ' Report ausdrucken
            Report.PrintDoc(False)

            ' Tagesabschluss verbuchen, Rückgabe ist die Gesamtsumme
            Dim AbgeschlossenerTag As TageFuerAbschluss = TagesabschlussTage(1)
            ' Returns the booked amount. Only after this call does the array hold the next open
            ' day.
            Dim Rechnungen As Double = VerbucheTagesabschluss()

            ' The TSE number is appended only when EFSTA is active with this country value, and
            ' the entry text is labeled A4.
            If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, Rechnungen, BedienerIndex, 0, "Tagesabschluss A4 " & AbgeschlossenerTag.Startdatum.ToString() & " - " & AbgeschlossenerTag.Enddatum.ToString() & " / TSE-Z-Nummer: " & EFSTA_D_TRA(1).ZI, AktuelleTagesabschlussnummer, 0)
            Else
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, Rechnungen, BedienerIndex, 0, "Tagesabschluss A4 " & AbgeschlossenerTag.Startdatum.ToString() & " - " & AbgeschlossenerTag.Enddatum.ToString(), AktuelleTagesabschlussnummer, 0)
            End If

            ' Re-enables the form once the closing and its log entry are done.
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Wired to every detail checkbox click, to btn_ok and to the title box losing focus. Each of
    ''' these re-renders the recorded report with the changed details, keeping the current employee
    ''' filter.
    ''' </summary>
    Private Sub Optionsaenderungen(sender As Object, e As EventArgs) Handles CheckBox_storni.Click, CheckBox_Artikelgruppenstatistik.Click, CheckBox_Bedienersummen.Click, CheckBox_Artikeldetails.Click, CheckBox_Stationskennung.Click, CheckBox_Zusatztitel.Click, CheckBox_Warenkorb.Click, CheckBox_Tischstatistik.Click, CheckBox_Stundenauswertung.Click, CheckBox_Freifeld.Click, btn_ok.Click, TextBox_Zusatztitel.LostFocus

        ' Wenn noch kein Titel aufgezeichnet ist, kein Bericht gestartet
        If Backup_Titel = "" Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        TagesabschlussDruck(Report, panel_vorschau, Backup_TagabNummer, Backup_StartTAZeit, Backup_EndTaZeit, CheckBox_Bondrucker.Checked, Backup_Titel, ComboBox_Datenbank.Text, ComboBox_drucker.Text, ComboBox_Mitarbeiter.Text, ComboBox_Mitarbeiter.SelectedIndex)

        Me.Cursor = Cursors.Default

    End Sub

    Public Function VerbucheTagesabschluss() As Double

        ' Keeps the form locked while rows are stamped. The calling button handlers already
        ' disabled it.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' Gesamtsumme der abgeschlossenen Rechnungen
        Dim Summe As Double = 0

        ' Startdatum und Ennddatum auf +/- eine Sekunde erweitern um alle einzubeziehen
        Dim startdatum As Date = TagesabschlussTage(1).Startdatum.AddSeconds(-1)
        ' The same one-second margin on the end, so an invoice stamped at the slot's last second
        ' is included despite the dropped fraction.
        Dim enddatum As Date = TagesabschlussTage(1).Enddatum.AddSeconds(1)

        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & mdl_Hauptmodul.DatenbankPasswort & ";")
        Dim SQLcmd As New OleDbCommand
        Dim reader As OleDbDataReader
        ' Anzahl der Rechnungen Roh zählen
        Dim SQLQuery As String = "SELECT COUNT(*) FROM Rechnungen WHERE TagabNr=0 AND Datum BETWEEN #" & startdatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & enddatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Dim cmd As New OleDbCommand(SQLQuery, cn)
        cmd.Connection.Open()
        ' Implicit conversion of the scalar result to Integer. Both range bounds have already been
        ' widened.
        Dim AnzahlRechnungen As Integer = cmd.ExecuteScalar()
        cmd.Connection.Close()
        cmd.Dispose()
        ' Rechnungen in der Datenbank verbuchen
        SQLQuery = "UPDATE Rechnungen SET TagabNr=" & TagesabschlussTage(1).Tagesabschlussnummer.ToString() & " WHERE TagabNr=0 AND Datum BETWEEN #" & startdatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & enddatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Dim AffectedLines As Integer
        Dim cmd2 As New OleDbCommand(SQLQuery, cn)
        cmd2.Connection.Open()
        AffectedLines = cmd2.ExecuteScalar()
        cmd2.Connection.Close()
        cmd2.Dispose()
        ' Umsätze in der Datenbank verbuchen
        SQLQuery = "UPDATE Umsaetze SET TagabNr=" & TagesabschlussTage(1).Tagesabschlussnummer.ToString() & " WHERE TagabNr=0 AND Datum BETWEEN #" & startdatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & enddatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Dim AffectedLinesUeber As Integer
        Dim cmd3 As New OleDbCommand(SQLQuery, cn)
        cmd3.Connection.Open()
        AffectedLinesUeber = cmd3.ExecuteScalar()
        cmd3.Connection.Close()
        cmd3.Dispose()
        ' Daten des Abschlusses lesen
        SQLcmd.Connection = cn
        ' Reads back exactly the rows stamped above, by number and range, to total them for the
        ' summary row.
        SQLcmd.CommandText = "SELECT * FROM Rechnungen WHERE TagabNr=" & TagesabschlussTage(1).Tagesabschlussnummer.ToString() & " AND Datum BETWEEN #" & startdatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & enddatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Dim SummeBar As Double = 0
        Dim SummeUnbar As Double = 0
        ' The connection stays open from here through the INSERT, which reuses it.
        cn.Open()
        ' Buchungen berechnen
        reader = SQLcmd.ExecuteReader()
        While reader.Read()
            ' Cash and non-cash are summed separately and together. A row with 12.50 cash and 7.50
            ' non-cash adds 20.00 to Summe.
            SummeBar = SummeBar + reader("SummeBar")
            SummeUnbar = SummeUnbar + reader("SummeUnbar")
            ' Gesamtsumme aus Bar und Unbar
            Summe = Summe + (reader("SummeBar") + reader("SummeUnbar"))
        End While
        ' The reader must be closed before the INSERT runs on the same connection.
        reader.Close()
        ' Most values are written as quoted literals in the current culture's date and number
        ' format. Checkbox states become True or False literals, Option1 to Option4 are always
        ' True, and MonatAbNr starts as '0'. The two ? markers take the operator name and the
        ' title text.
        SQLQuery = "INSERT INTO Tagesabschluesse (DatumDurchfuehrung, Startdatum, Enddatum, Tagesendelautsystem, TagabNr, BedienerNummer, BedienerName, Summe, SummeBar, SummeUnbar, AnzahlRechnungen, Storni, Artikelgruppen,Bedienersummen, Artikeldetails, Stationskennung, Zusatztitel, Zusatztiteltext, Warenkorb, Tischstatistik, Stundenauswertung, Option1, Option2, Option3, Option4, Option5, MonatAbNr) values ('" & Now.ToString() & "','" & startdatum.ToString() & "','" & enddatum.ToString() & "','" & My.Settings.TagesEnde & "','" & TagesabschlussTage(1).Tagesabschlussnummer.ToString() & "','" & BedienerIndex.ToString() & "',?,'" & Summe.ToString() & "','" & SummeBar.ToString() & "','" & SummeUnbar.ToString() & "','" & AnzahlRechnungen.ToString & "'," & CheckBox_storni.Checked.ToString & "," & CheckBox_Artikelgruppenstatistik.Checked.ToString & "," & CheckBox_Bedienersummen.Checked.ToString & "," & CheckBox_Artikeldetails.Checked.ToString & "," & CheckBox_Stationskennung.Checked.ToString & "," & CheckBox_Zusatztitel.Checked.ToString & ",?," & CheckBox_Warenkorb.Checked.ToString & "," & CheckBox_Tischstatistik.Checked.ToString & "," & CheckBox_Stundenauswertung.Checked.ToString & ",True,True,True,True," & CheckBox_Freifeld.Checked.ToString & ",'0');"
        cmd = New OleDbCommand(SQLQuery, cn)
        ' OleDb parameters are bound by position, not by name, so these two must be added in the
        ' order their ? markers appear in the INSERT: operator name first, then title text. If()
        ' turns a missing name into an empty string.
        cmd.Parameters.AddWithValue("@BedienerName", If(Bediener(BedienerIndex).Name, ""))
        ' Stores the extra title as typed. This is the value the reprint later reads back from
        ' Zusatztiteltext.
        cmd.Parameters.AddWithValue("@Zusatztiteltext", TextBox_Zusatztitel.Text)
        ' Writes one summary row for the closing. Reprints read it back by TagabNr to restore the
        ' range and the detail options.
        cmd.ExecuteNonQuery()
        cn.Close()

        ' The form is re-enabled before the follow-up work. The calling button sets Enabled again
        ' after its own log entry.
        Me.Cursor = Cursors.Default
        Me.Enabled = True

        ' Kundenzähler hier resetten
        If My.Settings.NachPersonenanzahlFragen Then
            ' When the guest count is in use, its current value is logged and then reset to 0, so
            ' each closing starts a new count.
            mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, 0, BedienerIndex, 0, "Kundenzähler: " & mdl_Datenbank.GetPersonenAnzahl("Umsaetze.bfp").ToString() & " / Reset", "", 0)
            mdl_Datenbank.SetPersonenanzahl(0, True)
        End If

        ' Offenen Bericht schließen
        If Report.IsOpen Then
            ' Closed before the rebuild, so ErmittleBuchungsDaten renders the next day's preview
            ' into a fresh document.
            Report.CloseDoc()
        End If

        ' Tagesabschlussdatum neu laden
        ErmittleBuchungsDaten()

        ' Formular mit der Anzeige aktualisieren
        RadioAuswahl()

        ' Rückgabewert - Gesamtsumme der Rechnungen
        Return Summe

    End Function

#End Region

#Region "Druckerauswahl zurücksetzen und neue Drucker hinzufügen"

    ' Druckerauswahl zurücksetzen und neue Drucker hinzufügen
    Private Sub ComboBox_drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_drucker.SelectedIndexChanged
        ' "add printer ..." is a special list entry. Under Option Compare Text the match ignores
        ' case. It opens the printer dialog, refills all three printer combos and clears this
        ' one's text.
        If ComboBox_drucker.Text = "add printer ..." Then
            ' Drucker hinzufügen
            frm_drucker.ShowDialog()
            ' Auswahl Drucker aktualisieren  
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_drucker)
            ' All three combos are refilled, so a newly added printer can be picked in any of
            ' them.
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_A4)
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_bon)
            ' Keinen neuen Drucker eingeben
            ComboBox_drucker.Text = ""
        Else
            ' Saves the choice and re-renders the recorded report for the new device, this time
            ' without the employee filter.
            My.Settings.TagAbDrucker = ComboBox_drucker.Text
            ' Wenn noch kein Titel aufgezeichnet ist, kein Bericht gestartet
            If Backup_Titel = "" Then Exit Sub

            ' Bericht mit den Backupwerten neu erstellen
            TagesabschlussDruck(Report, panel_vorschau, Backup_TagabNummer, Backup_StartTAZeit, Backup_EndTaZeit, CheckBox_Bondrucker.Checked, Backup_Titel, ComboBox_Datenbank.Text, ComboBox_drucker.Text, "", 0)


        End If
    End Sub

    ''' <summary>
    ''' Same "add printer ..." handling for the A4 combo. The text is saved in both cases, so after
    ''' adding a printer an empty value is stored.
    ''' </summary>
    Private Sub ComboBox_A4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_A4.SelectedIndexChanged
        If ComboBox_A4.Text = "add printer ..." Then
            ' Drucker hinzufügen
            frm_drucker.ShowDialog()
            ' Auswahl Drucker aktualisieren  
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_drucker)
            ' Refilling all three lists keeps them the same after a printer is added.
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_A4)
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_bon)
            ' Keinen neuen Drucker eingeben
            ComboBox_A4.Text = ""
        End If
        ' Runs after either branch, so the A4 choice is saved even when it was just cleared.
        My.Settings.TagAbDruckerA4 = ComboBox_A4.Text
    End Sub

    ''' <summary>
    ''' Receipt-printer counterpart of the A4 handler, with the same refill-and-clear behavior for
    ''' the "add printer ..." entry.
    ''' </summary>
    Private Sub ComboBox_bon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_bon.SelectedIndexChanged
        ' Drucker hinzufügen
        If ComboBox_bon.Text = "add printer ..." Then
            ' Drucker hinzufügen
            frm_drucker.ShowDialog()
            ' Auswahl Drucker aktualisieren  
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_drucker)
            ' Refills the A4 and receipt lists as well as the report printer list.
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_A4)
            mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_bon)
            ' Keinen neuen Drucker eingeben
            ComboBox_bon.Text = ""
        End If
        ' Saved in both branches, so adding a printer leaves an empty stored receipt printer until
        ' the user picks one.
        My.Settings.TagAbDruckerBon = ComboBox_bon.Text
    End Sub

#End Region

#Region "Nachdruck"

    ''' <summary>
    ''' Picking a stored closing loads its range and detail options from Tagesabschluesse and
    ''' renders it as a copy. Nothing in the database is changed.
    ''' </summary>
    Private Sub ComboBox_Nachdruck_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Nachdruck.SelectedIndexChanged

        ' The combo can be empty while it is refilled, and then there is no number to parse.
        If ComboBox_Nachdruck.Text = "" Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' Sicherstellen, dass der Panel angezeigt ist
        Panel_Details.Visible = True

        ' Berichtsnummer wird immer am ersten Zeichen bis zur | Trennung von Datum und Uhrzeit gesetzt - Beisiel: 123 aus 123 | 10.09.2015
        Dim Restlauflänge As Integer = InStr(Me.ComboBox_Nachdruck.Text, "|", CompareMethod.Text) - 2
        ' InStr is 1-based and the entry has one space before the "|". For "123 | 10.09.2015",
        ' InStr gives 5, minus 2 is 3, and Left gives "123". Text without "|" gives a length of
        ' -2, and Strings.Left raises an ArgumentException.
        NachdruckTagabNr = CInt(Strings.Left(ComboBox_Nachdruck.Text, Restlauflänge))

        ' Einstellungen des gewählten Tagesabschlusses lesen
        Dim con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim SQLcmd As New OleDbCommand
        Dim reader As OleDbDataReader

        SQLcmd.Connection = con
        ' The number is concatenated into the query as an integer, so the text parsed above must
        ' be purely numeric.
        SQLcmd.CommandText = "SELECT * FROM Tagesabschluesse WHERE TagabNr=" & NachdruckTagabNr

        con.Open()

        reader = SQLcmd.ExecuteReader()
        ' With several matching rows the last one wins; with none, slot 1 and the checkboxes keep
        ' their previous values.
        While reader.Read()
            ' Slot 1 is reused as the holder of the reprint range, so after a reprint it no longer
            ' describes an open day until ErmittleBuchungsDaten runs again.
            Me.TagesabschlussTage(1).Startdatum = reader("StartDatum")
            Me.TagesabschlussTage(1).Enddatum = reader("EndDatum")
            Me.CheckBox_Artikeldetails.Checked = reader("Artikeldetails")
            Me.CheckBox_Artikelgruppenstatistik.Checked = reader("Artikelgruppen")
            Me.CheckBox_storni.Checked = reader("storni")
            Me.CheckBox_Bedienersummen.Checked = reader("Bedienersummen")
            Me.CheckBox_Stationskennung.Checked = reader("Stationskennung")
            Me.CheckBox_Zusatztitel.Checked = reader("Zusatztitel")
            ' Appending "" turns a NULL title text into an empty string before it reaches the
            ' TextBox.
            Me.TextBox_Zusatztitel.Text = reader("Zusatztiteltext") & ""
            Me.CheckBox_Warenkorb.Checked = reader("Warenkorb")
            Me.CheckBox_Tischstatistik.Checked = reader("Tischstatistik")
            Me.CheckBox_Stundenauswertung.Checked = reader("Stundenauswertung")
            ' Option5 holds the free-field option, the same column VerbucheTagesabschluss fills
            ' from CheckBox_Freifeld.
            Me.CheckBox_Freifeld.Checked = reader("Option5")
        End While
        reader.Close()

        con.Close()

        ' Lets the restored checkboxes and panel repaint before the render starts.
        Application.DoEvents()

        ' Rendered under the copy title with the stored number and range, and with no employee
        ' filter.
        TagesabschlussDruck(Report, panel_vorschau, NachdruckTagabNr, Me.TagesabschlussTage(1).Startdatum, TagesabschlussTage(1).Enddatum, CheckBox_Bondrucker.Checked, "Tagesabschluss Kopie", ComboBox_Datenbank.Text, ComboBox_drucker.Text, "", 0)

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Standard Tagesabschluss Details abspeichern"

    ''' <summary>
    ''' Stores the current detail choices as defaults, in the same checkbox-to-setting order that
    ''' SetzeStandardDetails reads back. Changing one mapping without the other would swap options.
    ''' </summary>
    Private Sub btn_detailstandard_Click(sender As Object, e As EventArgs) Handles btn_detailstandard.Click

        My.Settings.D_1 = CheckBox_Artikeldetails.Checked
        My.Settings.D_2 = CheckBox_Artikelgruppenstatistik.Checked
        My.Settings.D_3 = CheckBox_storni.Checked
        My.Settings.D_4 = CheckBox_Bedienersummen.Checked
        My.Settings.D_5 = CheckBox_Stationskennung.Checked
        My.Settings.D_6 = CheckBox_Zusatztitel.Checked
        My.Settings.D_Zusatztitel = TextBox_Zusatztitel.Text
        My.Settings.D_7 = CheckBox_Warenkorb.Checked
        My.Settings.D_8 = CheckBox_Tischstatistik.Checked
        My.Settings.D_9 = CheckBox_Stundenauswertung.Checked
        My.Settings.D_10 = CheckBox_Freifeld.Checked
        ' These four settings are always written as True and are not read back by
        ' SetzeStandardDetails.
        My.Settings.D_11 = True
        My.Settings.D_12 = True
        My.Settings.D_13 = True
        My.Settings.D_14 = True
        ' Saved at once, so the defaults survive even if the application ends abnormally.
        My.Settings.Save()

        ' Details Bereich ausblenden
        Panel_DetailPunkte.Visible = False

    End Sub

    ''' <summary>
    ''' Restores the saved defaults. The interim and closing buttons call it, so each new report
    ''' starts from the stored choices rather than a reprint's.
    ''' </summary>
    Public Sub SetzeStandardDetails()

        CheckBox_Artikeldetails.Checked = My.Settings.D_1
        CheckBox_Artikelgruppenstatistik.Checked = My.Settings.D_2
        CheckBox_storni.Checked = My.Settings.D_3
        CheckBox_Bedienersummen.Checked = My.Settings.D_4
        CheckBox_Stationskennung.Checked = My.Settings.D_5
        CheckBox_Zusatztitel.Checked = My.Settings.D_6
        ' For this EFSTA_Land value the title text is not restored, so the box keeps the empty
        ' text Load gave it.
        If My.Settings.EFSTA_Land <> 2 Then TextBox_Zusatztitel.Text = My.Settings.D_Zusatztitel
        CheckBox_Warenkorb.Checked = My.Settings.D_7
        CheckBox_Tischstatistik.Checked = My.Settings.D_8
        CheckBox_Stundenauswertung.Checked = My.Settings.D_9
        CheckBox_Freifeld.Checked = My.Settings.D_10

    End Sub

#End Region

#Region "Anzeige Zwischenbericht / vordefinierte und optionenfreie Darstellung"

    ' Den Tageszwischenbericht anzeigen wie er gedruckt wird
    Private Sub btn_Zwischenbericht_Click(sender As Object, e As EventArgs) Handles btn_Zwischenbericht.Click

        ' Drucker je nach gewähltem Format setzen
        If CheckBox_Bondrucker.Checked = True Then
            ' Whichever printer matches the current layout becomes the report printer before
            ' rendering.
            ComboBox_drucker.Text = ComboBox_bon.Text
        Else
            ComboBox_drucker.Text = ComboBox_A4.Text
        End If

        ' Tags the following output as an interim report, with a text saying it is not a closing.
        EFSTA_TRAC_Code = "Zwischenbericht - kein Abschluss"

        ' If ErmittleBuchungsDaten aborts, it resets the cursor itself before this handler exits
        ' early.
        Me.Cursor = Cursors.WaitCursor
        Panel_DetailPunkte.Visible = False
        ComboBox_Datenbank.Visible = False
        Label_ersteZeile.Visible = False
        ' Interim reports always use the current sales database; the choice stays hidden.
        ComboBox_Datenbank.Text = "Umsaetze.bfp"
        btn_DruckPDF.Text = "Tagesbericht als   " & vbNewLine & "PDF anzeigen   "
        btn_DruckA4.Text = "Tagesbericht auf   " & vbNewLine & "A4 Drucker   "
        btn_DruckBondrucker.Text = "Tagesbericht auf   " & vbNewLine & "auf Bondrucker   "
        Label_NaechsterTagab.Text = "Sie können den Tageszwischenbericht jederzeit und so oft Sie möchten drucken. Achtung - dies ist aber noch kein Abschluss!"
        Label_Titel.Text = "Tageszwischenbericht"
        ' Mode 0 makes ErmittleBuchungsDaten return before the day splitting, and makes
        ' RadioAuswahl render the interim report.
        ArtDesTagesabschlusses = 0
        ' Guards the clearing of the employee combo, so it does not trigger a render under the
        ' previous mode.
        IstInTagLaden = True
        ComboBox_Mitarbeiter.Text = ""
        IstInTagLaden = False
        ' Standard Details setzen
        SetzeStandardDetails()
        ' Clears any reprint number a previous reprint selection left behind.
        NachdruckTagabNr = 0

        ' Tagesabschlussdatum neu laden
        ErmittleBuchungsDaten()

        ' Wenn Tagesabschluss verlassen wird, wieder aufhören
        If TagabAbbruch = True Then Exit Sub

        ' Formular mit der Anzeige aktualisieren
        RadioAuswahl()

        ' Als Bericht anzeigen, Bericht auffrischen
        Report.Refresh()

        ' Reached only when no abort happened; the abort path has already restored the cursor.
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Druck des Abschlussberichtes starten"

    ' Einen Tagesabschluss als Bericht starten und in der Datenbank fixieren
    Private Sub btn_Abschluss_Click(sender As Object, e As EventArgs) Handles btn_Abschluss.Click

        ' Only previews the closing. The booking happens in the PDF, A4 and receipt buttons once
        ' mode 1 is set.
        Me.Cursor = Cursors.WaitCursor
        ' Tags the preview output as not being a real closing.
        EFSTA_TRAC_Code = "Vorschau - kein echter Abschluss"
        ' A closing is always made on the current sales database, regardless of the combo's
        ' earlier value.
        ComboBox_Datenbank.Text = "Umsaetze.bfp"
        Panel_DetailPunkte.Visible = False
        ComboBox_Datenbank.Visible = False
        Label_ersteZeile.Visible = False
        btn_DruckPDF.Text = "Tagesabschluss als   " & vbNewLine & "PDF anzeigen   "
        btn_DruckA4.Text = "Tagesabschluss auf   " & vbNewLine & "A4 Drucker   "
        btn_DruckBondrucker.Text = "Tagesabschluss auf   " & vbNewLine & "auf Bondrucker   "
        Label_Titel.Text = "Tagesabschluss"
        ' Mode 1 makes ErmittleBuchungsDaten build the day slots and render slot 1.
        ArtDesTagesabschlusses = 1
        ' Same guard as in the interim handler while the employee filter is cleared.
        IstInTagLaden = True
        ComboBox_Mitarbeiter.Text = ""
        IstInTagLaden = False


        ' Standard Details setzen
        SetzeStandardDetails()

        ' A reprint number left from earlier must not carry into a new closing.
        NachdruckTagabNr = 0
        ' Tagesabschlussdatum neu laden
        ErmittleBuchungsDaten()

        ' Wenn Tagesabschluss verlassen wird, wieder aufhören
        If TagabAbbruch = True Then Exit Sub

        ' Formular mit der Anzeige aktualisieren
        RadioAuswahl()

        ' Als Bericht anzeigen, Bericht auffrischen
        Report.Refresh()

        ' Reached only when invoices exist; otherwise ErmittleBuchungsDaten already restored the
        ' cursor.
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Nachdruck eines Berichtes starten"

    ' Den Tagesabschluss als Kopie anzeigen
    Private Sub btn_Nachdruck_Click(sender As Object, e As EventArgs) Handles btn_Nachdruck.Click

        ' Tags the output as a reprint.
        EFSTA_TRAC_Code = "Nachdruck"
        Me.Cursor = Cursors.WaitCursor
        Panel_DetailPunkte.Visible = False
        ' Reprint is the only mode that shows the database choice, so older sales databases can be
        ' browsed.
        ComboBox_Datenbank.Visible = True
        Label_ersteZeile.Visible = True
        btn_DruckPDF.Text = "Nachdruck als   " & vbNewLine & "PDF anzeigen   "
        btn_DruckA4.Text = "Nachdruck auf   " & vbNewLine & "A4 Drucker   "
        btn_DruckBondrucker.Text = "Nachdruck auf   " & vbNewLine & "auf Bondrucker   "
        Label_NaechsterTagab.Text = "Sie können den gewählten Tagesabschluss in einem beliebigen Format nachdrucken."
        Label_Titel.Text = "Tagesabschluss Nachdruck"
        ' Mode 2 makes RadioAuswahl show the closing list, and makes the print buttons take the
        ' non-closing branch.
        ArtDesTagesabschlusses = 2
        ' Same guard as in the other mode buttons while the employee filter is cleared.
        IstInTagLaden = True
        ComboBox_Mitarbeiter.Text = ""
        IstInTagLaden = False

        ' Fills the list from the selected database. Picking an entry renders that closing through
        ' ComboBox_Nachdruck_SelectedIndexChanged.
        BefuelleComboMitTagesabschluessen(ComboBox_Nachdruck, ComboBox_Datenbank.Text, False, False)

        ' Formular mit der Anzeige aktualisieren
        RadioAuswahl()

        ' No database read happens here beyond filling the list, so the cursor goes back straight
        ' away.
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Auswahlhilfe Maximale Anzahl an Zeichen"
    ''' <summary>
    ''' Anything non-numeric or outside 10 to 255 becomes 255. "8" and "300" are stored as 255,
    ''' while "40" is kept.
    ''' </summary>
    Private Sub ComboBox_MaxZeichenAmBericht_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_MaxZeichenAmBericht.LostFocus

        If Not IsNumeric(ComboBox_MaxZeichenAmBericht.Text) Then
            ComboBox_MaxZeichenAmBericht.Text = "255"
        End If

        ' IsNumeric above ensures the text converts, and CInt rounds non-integer input before the
        ' range check.
        If CInt(ComboBox_MaxZeichenAmBericht.Text) < 10 Or CInt(ComboBox_MaxZeichenAmBericht.Text) > 255 Then
            ComboBox_MaxZeichenAmBericht.Text = "255"
        End If

        ' Saved at once, so later reports use the new limit.
        My.Settings.MaxZeichenAmBericht = CInt(ComboBox_MaxZeichenAmBericht.Text)
        My.Settings.Save()

    End Sub

#End Region

    ''' <summary>
    ''' Changing the employee re-renders the interim report for that person, except while
    ''' IstInTagLaden is raised during a programmatic reset.
    ''' </summary>
    Private Sub ComboBox_Mitarbeiter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Mitarbeiter.SelectedIndexChanged
        ' Nicht bei Änderung während dem laden!
        If IstInTagLaden Then Exit Sub
        ' Formular mit der Anzeige aktualisieren
        RadioAuswahl()
    End Sub

    Private Sub Button_CloseDetails_Click(sender As Object, e As EventArgs) Handles Button_CloseDetails.Click
        Panel_DetailPunkte.Visible = False
    End Sub

    ''' <summary>
    ''' Each click places the details pop-up at fixed coordinates and toggles its visibility.
    ''' </summary>
    Private Sub Button_DruckDetailsAuswaehlen_Click(sender As Object, e As EventArgs) Handles Button_DruckDetailsAuswaehlen.Click
        Panel_DetailPunkte.Left = 450
        Panel_DetailPunkte.Top = 38
        Panel_DetailPunkte.Visible = Not Panel_DetailPunkte.Visible
    End Sub

    Private Sub CheckBox_Artikeldetails_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Artikeldetails.CheckedChanged

    End Sub

    Private Sub CheckBox_Artikelgruppenstatistik_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Artikelgruppenstatistik.CheckedChanged

    End Sub

    Private Sub CheckBox_storni_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_storni.CheckedChanged

    End Sub

    ''' <summary>
    ''' Mails whatever report is shown, provided the preview is visible, a document is open and
    ''' email is configured. The recipient is prefilled from the last use and saved only after
    ''' sending.
    ''' </summary>
    Private Sub Button_Emailversand_Click(sender As Object, e As EventArgs) Handles Button_Emailversand.Click


        ' Erfüllung des Filters - ist ein Bericht verfügbar?
        If panel_vorschau.Visible = False Then Exit Sub

        ' Erfüllung des Filters - ist ein Bericht verfügbar?
        If Not Report.IsOpen Then Exit Sub

        If My.Settings.EmailAktiv = False Then
            MessageboxSelf("Email Versand wurde nicht konfiguriert?", "Konfiguration erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim Empfaenger As String = My.Settings.LetzterEmailEmpfaenger

        Empfaenger = InputboxSelf("Bitte Empfänger Email-Adresse eingeben:", "PDF per Email versenden", Empfaenger, False)

        ' An empty answer cancels the dialog without an error message.
        If Empfaenger = "" Then
            ' Keine Email-Adresse angegeben, keinen Emailversand vornehmen
            Exit Sub
        End If

        If Empfaenger = "" Or InStr(Empfaenger, "@", CompareMethod.Text) = 0 Or InStr(Empfaenger, ".", CompareMethod.Text) = 0 Then
            MessageboxSelf("Email-Adresse ungültig!", "Email-Adresse ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Email versenden
        Dim attachments(10) As String
        Dim Berichtspfad As String
        ' The file name carries today's date. Slashes in the short date format are replaced,
        ' because "/" cannot appear in a Windows file name.
        Berichtspfad = Path.Combine(My.Settings.FlexX_Datenverzeichnis, "Temp", "Bericht_vom_" & FormatDateTime(Now, DateFormat.ShortDate).Replace("/", "-") & ".pdf")
        ' Report als PDF Datei speichern und anhängen
        Report.WriteDoc(Berichtspfad)
        ' Only slot 1 of the attachment array is filled, and only when the PDF was actually
        ' written. Otherwise the mail is still sent with no attachment.
        If File.Exists(Berichtspfad) = True Then attachments(1) = Berichtspfad

        ' Einen neuen Versand nach Mailadressen starten
        NeueEmailSenden(Empfaenger, "", "",
        "TorleVia FlexX PRO - Bericht vom " & FormatDateTime(Now, DateFormat.LongDate) & " " & My.Settings.EmailBetreffZusatz, "TorleVia FlexX PRO - Bericht vom " & FormatDateTime(Now, DateFormat.LongDate) & vbNewLine & My.Settings.EmailTextZusatz, attachments)

        ' Empfänger als letzes für den Folgeversand abspeichern
        My.Settings.LetzterEmailEmpfaenger = Empfaenger

    End Sub

End Class
