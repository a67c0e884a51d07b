' Loads the system setup form's controls from `My.Settings` and a few shared globals, and writes
' edits back to those settings from the individual control handlers. `frm_SystemSetup_Load` copies
' stored values into checkboxes, text boxes and combos, fills the level combos, and hands off to
' other setup routines. The Click, LostFocus, KeyUp and TextChanged handlers each write one value
' back. Some of them call `My.Settings.Save()` at once, while others only assign the value in
' memory. Changing the maximum table count saves, exports and restarts the application, and the
' maintenance button compacts the data files one after another. With `Option Compare Text`, string
' `=` and `<>` comparisons in this file ignore case.
Option Compare Text

Imports System.IO

Partial Public Class frm_SystemSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens and only reads values into controls. The order matters in
    ''' places: the level combos must be filled before an index is selected, and the optional jump
    ''' to the surface-design page runs after everything else is loaded.
    ''' </summary>
    Private Sub frm_SystemSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ComboBox_Touchlayout.Text = My.Settings.TouchLayoutName

        Call LadeArtikelgruppen()

        Call BefuelleComboMitDruckern(ComboBox_Bondrucker)

        Call ListeArtikelGruppen()



        ' Tax rates 1 to 4 come from `Steuersatz`, not from `My.Settings`, and are shown with the
        ' default `ToString` format.
        TextBox_Steuer1.Text = Steuersatz(1).ToString
        TextBox_Steuer2.Text = Steuersatz(2).ToString
        TextBox_Steuer3.Text = Steuersatz(3).ToString
        TextBox_Steuer4.Text = Steuersatz(4).ToString

        CheckBox_nettoaufrechnung.Checked = My.Settings.NettoAufRechnung
        ComboBox_Waehrung.Text = My.Settings.Waehrungskuerzel
        TextBox_ZweitWaehrungskuerzel.Text = My.Settings.ZweitwaehrungKuerzel
        TextBox_Umrechnungsfaktor.Text = My.Settings.ZweitwaehrungFaktor.ToString
        CheckBox_Zweitewaehrung.Checked = My.Settings.Zweitwaehrungaktiv
        CheckBox_fuenfrappenrundung.Checked = My.Settings.FuenfRappenRundung
        TextBox_SteuersatzKarten.Text = My.Settings.SteuersatzFuerAufladung.ToString
        TextBox_SteuersatzPunkte.Text = My.Settings.SteuersatzFuerPunkte.ToString

        CheckBox_EmailKontoAktivieren.Checked = My.Settings.EmailAktiv
        TextBox_EmailAbsenderName.Text = My.Settings.EmailAbsenderName
        TextBox_EmailBetreffZusatz.Text = My.Settings.EmailBetreffZusatz
        TextBox_EmailTextZusatz.Text = My.Settings.EmailTextZusatz
        CheckBox_EmailBeiBerichten.Checked = My.Settings.EmailBerichte
        txt_EmailEmpfaenger.Text = My.Settings.EmailEmpfaenger
        txt_EmailCC.Text = My.Settings.EmailCC
        txt_EmailBCC.Text = My.Settings.EmailBCC
        CheckBox_CSV.Checked = My.Settings.EmailCSV

        TextBox_SMSAPI.Text = My.Settings.SMSAPI
        CheckBox_SMSTag.Checked = My.Settings.SMSTagab
        CheckBox_SMSPeriode.Checked = My.Settings.SMSPeriode
        TextBox_SMSAbsender.Text = My.Settings.SMSAbsender
        TextBox_SMSEmpfaenger.Text = My.Settings.SMSEmpfaenger

        ' Runs the base-settings button handler as if it had been clicked, passing the Load
        ' event's own `sender` and `e`.
        Call Button_Grundeinstellungen_System_Click(sender, e)

        CheckBox_VFD.Checked = My.Settings.KundenDisplayAktiv
        CheckBox_Tischauswahl.Checked = My.Settings.Tischanmeldungerforderlich
        CheckBox_automatischerWiedereinstieg.Checked = My.Settings.AutomatischerWiedereinstieg
        CheckBox_Kassenlade.Checked = My.Settings.KassenLadeAktiv
        ' Only mode values 3 and 0 set the checkbox; for any other stored value the checkbox keeps
        ' the state it had before Load.
        Select Case My.Settings.Handelskassenmodus
            Case 3
                CheckBox_Handelsmodus.Checked = True
            Case 0
                CheckBox_Handelsmodus.Checked = False
        End Select
        CheckBox_DatenPfadNichtAenderbar.Checked = My.Settings.DatenPfadNichtAenderbar
        ComboBox_Stationskennung.Text = My.Settings.Stationskennung

        ' The stored value is one higher than the table count the user sees. `Button1_Click` adds
        ' the 1 back, so a stored 51 shows as 50.
        TextBox_MaxTische.Text = CStr(MaxTischAnzahlEver - 1)
        checkbox_NoMausModus.Checked = NoMausModus
        ComboBox_FontSize.Text = CStr(My.Settings.TischButtonsFontSize)
        CheckBox_NullmengenAusblenden.Checked = My.Settings.NullMengenAusblenden
        CheckBox_NachPersonenanzahlFragen.Checked = My.Settings.NachPersonenanzahlFragen
        CheckBox_Ausgabenummer.Checked = My.Settings.AusgabenummerZeigen
        TextBox_AusgabenummerPrefix.Text = My.Settings.AusgabenummerPrefix
        CheckBox_XPLOREKeineAusgabenummern.Checked = My.Settings.XPLOREKeineAusgabenummern
        CheckBox_PunkteStandGanzzahl.Checked = My.Settings.GanzZahligePunkte
        CheckBox_pdf.Checked = My.Settings.PDFExtern
        ComboBox_CSVTrennzeichen.Text = My.Settings.CSVTrennzeichen
        CheckBox_xmlexport.Checked = My.Settings.AutomatischerXMLExport
        ' The TSE export checkbox can only be changed while `EFSTA_active` is set. Its checked
        ' state is still loaded from `TSEDatenSichern` in either case.
        If My.Settings.EFSTA_active Then
            CheckBox_NoTSEExport.Enabled = True

        Else
            CheckBox_NoTSEExport.Enabled = False
        End If
        CheckBox_NoTSEExport.Checked = My.Settings.TSEDatenSichern
        ComboBox_TischOffset.Text = My.Settings.TischnNummernOffsetHandelsModus.ToString
        CheckBox_ArtikelKumuliert.Checked = My.Settings.ArtikelKumuliertSenden

        TextBox_Hintergrundbild.Text = My.Settings.Hintergrundbild
        TextBox_KassegesperrtBild.Text = My.Settings.KasseGesperrtBild
        CheckBox_Druckspooler.Checked = My.Settings.SpoolerCheck
        CheckBox_NachInfodruckAussteigen.Checked = My.Settings.NachInfodruckAussteigen
        CheckBox_InfoArtikelAddieren.Checked = My.Settings.InfoArtikelAddieren
        ComboBox_KassenNrPrefixAusgabe.Text = My.Settings.KassenNrPrefixAusgabe.ToString
        CheckBox_modifikationen.Checked = My.Settings.ModifikationenInHandelskasse
        CheckBox_Stornogrund.Checked = My.Settings.Stornogrund
        checkbox_TelefonAufA4.Checked = My.Settings.TelefonAufA4
        CheckBox_Kundenfreifeld.Checked = My.Settings.Kundenfreifeld
        CheckBox_Gutscheininfo.Checked = My.Settings.Gutscheininfo
        CheckBox_minuspositionen.Checked = My.Settings.MinusPositionStreichen
        CheckBox_NullPreisInfoartikel.Checked = My.Settings.NullPreisInfoartikelNichtdrucken
        CheckBox_NullpreisArtikel.Checked = My.Settings.NullPreisArtikelNichtdrucken
        CheckBox_KeineNegativMengen.Checked = My.Settings.KeineNegativMengen
        CheckBox_GutscheinAusblenden.Checked = My.Settings.GutscheinAusblenden
        CheckBox_OffeneTischeAmTagesabschluss.Checked = My.Settings.OffeneTischeAmTagesabschluss
        CheckBox_AlleReduziertenPreiseZeigen.Checked = My.Settings.AlleReduziertenPreiseZeigen
        CheckBox_AlleReduziertenProzenteZeigen.Checked = My.Settings.AlleReduziertenProzenteZeigen
        CheckBox_Funktionsebeneautomatischaktualisieren.Checked = My.Settings.Funktionsebeneautomatischaktualisieren
        CheckBox_BarcodeWarnung.Checked = My.Settings.Barcodewarnung
        CheckBox_ZeigeGesamtPreis.Checked = My.Settings.ZeigeGesamtPreis
        CheckBox_KeinBelegUnter30.Checked = My.Settings.KeinBelegUnter30
        ' The trackbar gets its stored frequency before `CheckTouchBeepSettings` runs, so that
        ' call sees the loaded value rather than the designer default.
        TrackBar_Touchbeep.Value = My.Settings.Touchbeepfrequenz
        CheckTouchBeepSettings()
        CheckBox_Touchbeep.Checked = My.Settings.Touchbeep
        CheckBox_KeineTischSperre.Checked = My.Settings.KeineTischSperre
        CheckBox_PDASyncNetzwerkwarnung.Checked = My.Settings.PDASyncNetzwerkwarnung
        CheckBox_Systemzeitpruefung.Checked = My.Settings.Systemzeitpruefung
        checkbox_strichliert.Checked = My.Settings.Strichliert
        CheckBox_Zaehlfunktion.Checked = My.Settings.ZaehlfunktionInfobeleg
        ComboBox_ModifikatorenPraefix.Text = My.Settings.SpeisenaenderungsKuerzel
        ' Shows the multiplier with two decimals, for example 1.5 becomes 1.50 with the current
        ' culture's decimal separator.
        TextBox_MehrWenigerMultiplikator.Text = FormatNumber(My.Settings.MehrWenigerMultiplikator, 2)

        ' Clearing first keeps the lists from doubling if Load runs again on the same form
        ' instance.
        ComboBox_ebene.Items.Clear()
        ComboBox_ebene1.Items.Clear()
        ComboBox_FlexXTastenEbene.Items.Clear()
        ' Each of the three combos gets the items "1" to "200", so item index n stands for level
        ' n+1.
        For t As Integer = 1 To 200
            ComboBox_ebene.Items.Add(t.ToString)
            ComboBox_ebene1.Items.Add(t.ToString)
            ComboBox_FlexXTastenEbene.Items.Add(t.ToString)
        Next

        ComboBox_bereich.SelectedIndex = My.Settings.SplittBereich
        ComboBox_bereich1.SelectedIndex = My.Settings.AufladenBereich
        ' `Ebene28` is 1-based while the list index is 0-based: `Ebene28` = 5 selects index 4,
        ' which is item "5". This works only because the list was filled just above.
        ComboBox_FlexXTastenEbene.SelectedIndex = My.Settings.Ebene28 - 1

        ' A split level of 0 means the split area is off. The combo is then blanked, the area text
        ' is replaced by "0 - rechts unten", and the checkbox is cleared, overriding the index set
        ' earlier.
        If My.Settings.SplittEbene = 0 Then
            ComboBox_ebene.Text = ""
            ComboBox_bereich.Text = "0 - rechts unten"
            CheckBoxSplittBereich.Checked = False

        Else
            ComboBox_ebene.Text = My.Settings.SplittEbene.ToString
            ComboBox_bereich.Text = My.Settings.SplittBereich.ToString

            CheckBoxSplittBereich.Checked = True
        End If

        ' The top-up area follows the same rule: level 0 means off, and any other value is shown
        ' with the checkbox ticked.
        If My.Settings.AufladenEbene = 0 Then
            ComboBox_ebene1.Text = ""
            ComboBox_bereich1.Text = "0 - rechts unten"
            CheckBox_AufladenBereich.Checked = False

        Else
            ComboBox_ebene1.Text = My.Settings.AufladenEbene.ToString
            ComboBox_bereich1.Text = My.Settings.AufladenBereich.ToString

            CheckBox_AufladenBereich.Checked = True
        End If
        TextBox_Minuten.Text = My.Settings.TischInaktivitaetsZeit.ToString
        CheckBox_KeineRahmenAufTouchTasten.Checked = My.Settings.KeineRahmenAufTouchTasten

        Call ZeigeHintergrundBilder()

        ' Opening straight into the surface-design page happens last, after every control has its
        ' stored value.
        If StarteGleichInOberflaechenDesign Then
            Call Button_Menue_Oberflaeche_Click(sender, e)
        End If


    End Sub

    ''' <summary>
    ''' Applies a new maximum table count. This needs a full restart, so the value is saved, the
    ''' settings are exported, and the application restarts.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Non-numeric input falls back to 10 tables before conversion, so `CInt` below does not
        ' receive text.
        If IsNumeric(TextBox_MaxTische.Text) = False Then
            TextBox_MaxTische.Text = "10"

        End If
        ' The stored count is the entered count plus 1, clamped to 10..2001. Entering 50 stores
        ' 51; entering 5 gives 6, which is raised to 10; entering 3000 gives 2001.
        MaxTischAnzahlEver = CInt(TextBox_MaxTische.Text) + 1
        If MaxTischAnzahlEver < 10 Then MaxTischAnzahlEver = 10
        If MaxTischAnzahlEver > 2001 Then MaxTischAnzahlEver = 2001

        ' `RestartBit` and `nichtbeendet` are set together with the new count, so the next start
        ' reads all three from one `Save`.
        My.Settings.MaxTischAnzahlEver = MaxTischAnzahlEver
        My.Settings.RestartBit = True
        My.Settings.nichtbeendet = False
        My.Settings.Save()

        MessageboxSelf("Die Software startet für diese Systemparameteränderungen neu. Starten Sie anschließend auch die Kassensoftware auf allen weiteren Terminals neu!", "Neustart erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The export runs after `Save`, so it contains the new table count.
        Call ExportSettings("")

        ' `Application.Restart` starts a new instance, and the `End` that follows stops this
        ' process at once, so nothing after the restart request runs here.
        Application.Restart()

        End

    End Sub

    ''' <summary>
    ''' Updates the global flag as well as the setting, so the current session switches mode at
    ''' once. It also saves immediately.
    ''' </summary>
    Private Sub checkbox_NoMausModus_Click(sender As Object, e As EventArgs) Handles checkbox_NoMausModus.Click
        NoMausModus = checkbox_NoMausModus.Checked
        My.Settings.NoMausModus = NoMausModus

        My.Settings.Save()

    End Sub


    ''' <summary>
    ''' Font size is limited to 1..8. Non-numeric or out-of-range input becomes 4. Numeric text is
    ''' rounded by `CInt`, so "3.5" becomes 4, and the result is saved at once.
    ''' </summary>
    Private Sub ComboBox_FontSize_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_FontSize.LostFocus
        If IsNumeric(ComboBox_FontSize.Text) = False Then ComboBox_FontSize.Text = "4"

        If CInt(ComboBox_FontSize.Text) < 1 Or CInt(ComboBox_FontSize.Text) > 8 Then ComboBox_FontSize.Text = "4"

        My.Settings.TischButtonsFontSize = CInt(ComboBox_FontSize.Text)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The data folder dialog changes the global `FlexX_Datenverzeichnis`. The label still holds
    ''' the old path, so comparing the two shows whether the folder changed.
    ''' </summary>
    Private Sub btn_Datenordneraendern_Click(sender As Object, e As EventArgs) Handles btn_Datenordneraendern.Click

        frm_Datenverzeichnis.ShowDialog()

        ' Because of `Option Compare Text`, a path that differs only in letter case does not count
        ' as a change here.
        If FlexX_Datenverzeichnis <> lbl_Datenordner.Text Then
            Call MessageboxSelf("Bitte vergessen Sie nicht die Stationskennung zu ändern, damit jede Kassenstation eigene Einstellungen verwenden kann!", "Stationskennung ändern", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The label is updated only after the comparison; otherwise the check above would always
        ' find both values equal.
        lbl_Datenordner.Text = FlexX_Datenverzeichnis

        ' The same message is logged twice, once with `False` and once with `True` as the second
        ' argument.
        ErrorLog("Neuer Datenordner: " & FlexX_Datenverzeichnis, False)
        ErrorLog("Neuer Datenordner: " & FlexX_Datenverzeichnis, True)

    End Sub

    ''' <summary>
    ''' Strips spaces, commas, semicolons, both slashes, apostrophes and ampersands on every key
    ''' release. For example, "Bar 1/A" becomes "Bar1A".
    ''' </summary>
    Private Sub ComboBox_Stationskennung_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_Stationskennung.KeyUp

        ComboBox_Stationskennung.Text = Replace(ComboBox_Stationskennung.Text, " ", "")
        ComboBox_Stationskennung.Text = Replace(ComboBox_Stationskennung.Text, ",", "")
        ComboBox_Stationskennung.Text = Replace(ComboBox_Stationskennung.Text, ";", "")
        ComboBox_Stationskennung.Text = Replace(ComboBox_Stationskennung.Text, "/", "")
        ComboBox_Stationskennung.Text = Replace(ComboBox_Stationskennung.Text, "\", "")
        ComboBox_Stationskennung.Text = Replace(ComboBox_Stationskennung.Text, "'", "")
        ComboBox_Stationskennung.Text = Replace(ComboBox_Stationskennung.Text, "&", "")

    End Sub

    ''' <summary>
    ''' An empty station ID is replaced by "Station_1" before it is stored. The value is only
    ''' assigned here, not saved.
    ''' </summary>
    Private Sub ComboBox_Stationskennung_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Stationskennung.LostFocus

        If ComboBox_Stationskennung.Text = "" Then ComboBox_Stationskennung.Text = "Station_1"

        My.Settings.Stationskennung = ComboBox_Stationskennung.Text

        ErrorLog("Neue Stationskennung: " & My.Settings.Stationskennung, False)
        ErrorLog("Neue Stationskennung: " & My.Settings.Stationskennung, True)

    End Sub

    ''' <summary>
    ''' These click handlers only assign the checkbox state to `My.Settings`, with no `Save` call of
    ''' their own.
    ''' </summary>
    Private Sub CheckBox_NullmengenAusblenden_Click(sender As Object, e As EventArgs) Handles CheckBox_NullmengenAusblenden.Click
        My.Settings.NullMengenAusblenden = CheckBox_NullmengenAusblenden.Checked
    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox_NachPersonenanzahlFragen.Click
        My.Settings.NachPersonenanzahlFragen = CheckBox_NachPersonenanzahlFragen.Checked
    End Sub

    Private Sub CheckBox_Ausgabenummer_Click(sender As Object, e As EventArgs) Handles CheckBox_Ausgabenummer.Click
        My.Settings.AusgabenummerZeigen = CheckBox_Ausgabenummer.Checked
    End Sub

    Private Sub TextBox_AusgabenummerPrefix_LostFocus(sender As Object, e As EventArgs) Handles TextBox_AusgabenummerPrefix.LostFocus
        My.Settings.AusgabenummerPrefix = TextBox_AusgabenummerPrefix.Text
    End Sub

    ''' <summary>
    ''' Sets the stored `Ausgabenummer` counter back to 1.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        My.Settings.Ausgabenummer = 1
    End Sub

    ''' <summary>
    ''' Non-numeric text is ignored, so the setting keeps its previous level. The unchecked checkbox
    ''' handler below is what sets the level to 0.
    ''' </summary>
    Private Sub ComboBox_ebene_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_ebene.LostFocus
        If IsNumeric(ComboBox_ebene.Text) Then
            My.Settings.SplittEbene = CInt(ComboBox_ebene.Text)
        End If
    End Sub

    ''' <summary>
    ''' Stores the list position, not the text. A text that matches no list item gives
    ''' `SelectedIndex` -1.
    ''' </summary>
    Private Sub ComboBox_bereich_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_bereich.LostFocus
        My.Settings.SplittBereich = ComboBox_bereich.SelectedIndex
    End Sub

    ''' <summary>
    ''' Unticking the checkbox turns the split area off by setting the level to 0. Ticking it again
    ''' stores nothing until a numeric level is entered in `ComboBox_ebene`.
    ''' </summary>
    Private Sub CheckBox1_Click1(sender As Object, e As EventArgs) Handles CheckBoxSplittBereich.Click
        If Not CheckBoxSplittBereich.Checked Then
            ComboBox_ebene.Text = "0"
            My.Settings.SplittEbene = 0
        End If
    End Sub

    Private Sub CheckBox_PunkteStandGanzzahl_Click(sender As Object, e As EventArgs) Handles CheckBox_PunkteStandGanzzahl.Click
        My.Settings.GanzZahligePunkte = CheckBox_PunkteStandGanzzahl.Checked
    End Sub

    Private Sub ComboBox_bereich1_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_bereich1.LostFocus
        My.Settings.AufladenBereich = ComboBox_bereich1.SelectedIndex
    End Sub

    Private Sub ComboBox_ebene1_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_ebene1.LostFocus
        If IsNumeric(ComboBox_ebene1.Text) Then
            My.Settings.AufladenEbene = CInt(ComboBox_ebene1.Text)
        End If
    End Sub

    ''' <summary>
    ''' Works like the split-area checkbox: unticking stores level 0 for the top-up area.
    ''' </summary>
    Private Sub CheckBox_AufladenBereich_Click(sender As Object, e As EventArgs) Handles CheckBox_AufladenBereich.Click
        If Not CheckBox_AufladenBereich.Checked Then
            ComboBox_ebene1.Text = "0"
            My.Settings.AufladenEbene = 0
        End If
    End Sub

    ''' <summary>
    ''' The table inactivity time in minutes falls back to 15 when the input is not numeric.
    ''' </summary>
    Private Sub TextBox_Minuten_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Minuten.LostFocus
        If IsNumeric(TextBox_Minuten.Text) = False Then TextBox_Minuten.Text = "15"
        My.Settings.TischInaktivitaetsZeit = CInt(TextBox_Minuten.Text)
    End Sub

    ''' <summary>
    ''' Written on every text change, so each keystroke replaces the CSV separator; it is not saved
    ''' here.
    ''' </summary>
    Private Sub ComboBox_CSVTrennzeichen_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_CSVTrennzeichen.TextChanged
        My.Settings.CSVTrennzeichen = ComboBox_CSVTrennzeichen.Text
    End Sub

    Private Sub CheckBox_pdf_Click(sender As Object, e As EventArgs) Handles CheckBox_pdf.Click
        My.Settings.PDFExtern = CheckBox_pdf.Checked
    End Sub

    Private Sub CheckBox_xmlexport_Click(sender As Object, e As EventArgs) Handles CheckBox_xmlexport.Click
        My.Settings.AutomatischerXMLExport = CheckBox_xmlexport.Checked
    End Sub

    ''' <summary>
    ''' Unlike most checkbox handlers here, this one saves at once.
    ''' </summary>
    Private Sub CheckBox_Druckspooler_Click(sender As Object, e As EventArgs) Handles CheckBox_Druckspooler.Click
        My.Settings.SpoolerCheck = CheckBox_Druckspooler.Checked
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The offset must leave room for the slot plus 9 customers within the table range. With
    ''' `MaxTischAnzahlEver` = 51, offset 41 passes (41+10 = 51), while 42 is rejected and set back
    ''' to 0.
    ''' </summary>
    Private Sub ComboBox_TischOffset_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_TischOffset.LostFocus
        If IsNumeric(ComboBox_TischOffset.Text) = False Then ComboBox_TischOffset.Text = "0"

        If CInt(ComboBox_TischOffset.Text) + 10 > MaxTischAnzahlEver Then
            MessageboxSelf("Tischnummer/Buchungsslot (+9 Kunden) für Handelskassen-Offset übersteigt die maximale Tischnummernanzahl (" & (MaxTischAnzahlEver - 1).ToString & ") und wird daher nicht geändert!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ComboBox_TischOffset.Text = "0"
        End If

        My.Settings.TischnNummernOffsetHandelsModus = CInt(ComboBox_TischOffset.Text)

        ' Catches negative input, which passes the check above. For example, -5 gives -5+10 = 5,
        ' which is not above the maximum, so -5 would be stored; here it becomes 0 before `Save`.
        If My.Settings.TischnNummernOffsetHandelsModus < 0 Or My.Settings.TischnNummernOffsetHandelsModus > MaxTischAnzahlEver Then
            My.Settings.TischnNummernOffsetHandelsModus = 0
        End If

        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Compacts ten data files one after another on the UI thread. The form is disabled and shows a
    ''' wait cursor until the last call returns.
    ''' </summary>
    Private Sub btn_Datenbankwartung_Click(sender As Object, e As EventArgs) Handles btn_Datenbankwartung.Click

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor


        ' Umsaetze, Protokoll and Kassenbuch are opened with `DatenbankPasswort`; the other seven
        ' files are passed an empty password. All paths are built from the current data folder.
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.bfp"), DatenbankPasswort)
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "User.bfp"), "")
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Tische.bfp"), "")
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Protokoll.bfp"), DatenbankPasswort)
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang.bfp"), "")
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Gast.bfp"), "")
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp"), "")
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), "")
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Zeiterfassung.bfp"), "")
        Call CompactDatabase(Path.Combine(FlexX_Datenverzeichnis, "Kassenbuch.bfp"), DatenbankPasswort)

        ' The form is re-enabled and the cursor reset only after all ten compactions, just before
        ' the completion message.
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Call MessageboxSelf("Die Datenbankoptimierung wurde abgeschlossen", "Datenbankoptimierung", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


End Class
