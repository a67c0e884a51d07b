' Gathers the system-setup form's handlers for article groups, bulk tax-rate changes, the SMS
' test, the touch layout choice, the storage speed test and colour schemes. Text comparison mode
' makes every string "=" and "<>" here case-insensitive, including the group-name match in the
' bulk tax change. The article-group editor writes into the shared Artikelgruppen array at the
' index held in the first column of the selected ListView row. Each change is then persisted with
' SpeichereArtikelgruppen, and ListeArtikelGruppen rebuilds the list. The speed test writes and
' deletes temporary files in FlexX_Datenverzeichnis and turns the elapsed milliseconds into a
' coloured rating.
Option Compare Text

Imports System.Management
Imports Newtonsoft.Json
Imports System.IO
Imports Bytescout.BarCode
Imports System.Web.Script.Serialization

Partial Public Class frm_SystemSetup
    Inherits Form

    ''' <summary>
    ''' Sets all five tax fields of every article whose group matches the selected group name to one
    ''' rate, and saves each changed article as it goes. Input is rejected before anything is
    ''' touched if the target rate is not numeric.
    ''' </summary>
    Private Sub Button_BatchSteuerAendern_Click(sender As Object, e As EventArgs) Handles Button_BatchSteuerAendern.Click
        If IsNumeric(TextBox_ZielSteuersatz.Text) = False Then
            MsgBox("Steuersatz muss numerisch sein")
            Exit Sub
        End If
        ' The button stays disabled during the loop because Application.DoEvents below processes
        ' queued clicks, which could otherwise start a second batch over the same list.
        Button_BatchSteuerAendern.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' Reloads Artikelliste before editing, so the loop works on the current database contents
        ' rather than on whatever was loaded earlier.
        LadeArtikelDatenbank(0, "")

        Dim ZielSteuersatz As Double
        Dim BatchZaehler As Integer
        BatchZaehler = 0
        ' The text is converted to Double implicitly, so it follows the current culture's decimal
        ' separator just as IsNumeric did above.
        ZielSteuersatz = TextBox_ZielSteuersatz.Text
        Label_Batch.Visible = True
        ' The upper bound is inclusive, so the index MaxArtikelAnzahlLoaded itself is also
        ' examined.
        For i = 0 To MaxArtikelAnzahlLoaded
            If Artikelliste(i).Artikelgruppe = ComboBox_Artikelgruppen.Text Then
                Artikelliste(i).Steuer1 = ZielSteuersatz
                Artikelliste(i).Steuer2 = ZielSteuersatz
                Artikelliste(i).Steuer3 = ZielSteuersatz
                Artikelliste(i).Steuer4 = ZielSteuersatz
                Artikelliste(i).Steuer5 = ZielSteuersatz
                BatchZaehler = BatchZaehler + 1
                ' Each match is written back by its index right away, so if the loop stops
                ' partway, the articles already changed stay saved.
                AktualisiereArtikelInDatenbank(i)
                Label_Batch.Text = BatchZaehler.ToString
                Application.DoEvents()
            End If
        Next

        Me.Cursor = Cursors.Default

        ' One protocol entry covers the whole batch and records the raw text the user typed, not
        ' the converted number.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Batch Steuersatzaenderung: " & ComboBox_Artikelgruppen.Text & " zu " & TextBox_ZielSteuersatz.Text, "", 0)
        Button_BatchSteuerAendern.Enabled = True
    End Sub


    ''' <summary>
    ''' Shared by four tax-rate text boxes. Every loss of focus writes a protocol entry with
    ''' Steuersatz(1) to (4) and the currency, whether or not a value changed.
    ''' </summary>
    Private Sub TextBox_Steuer2_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Steuer1.LostFocus, TextBox_Steuer2.LostFocus, TextBox_Steuer3.LostFocus, TextBox_Steuer4.LostFocus
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Steuersätze Setup: " & Steuersatz(1).ToString & " " & Steuersatz(2).ToString & " " & Steuersatz(3).ToString & " " & Steuersatz(4).ToString & " " & ComboBox_Waehrung.Text, "", 0)

    End Sub

    ''' <summary>
    ''' Gives the article-group panel the same bounds as the system settings panel, so it covers
    ''' that panel exactly.
    ''' </summary>
    Private Sub Button_Menue_Artikelgruppen_Click(sender As Object, e As EventArgs) Handles Button_Menue_Artikelgruppen.Click
        Panel_Menue_Artikelgruppen.Bounds = Panel_Grundeinstellungen_System.Bounds
        Panel_Menue_Artikelgruppen.Visible = True
        Panel_Menue_Artikelgruppen.BringToFront()
    End Sub

    ''' <summary>
    ''' Clears only the editor fields. The ListView selection stays, so a following Hinzufügen still
    ''' overwrites the selected group instead of filling a free slot.
    ''' </summary>
    Private Sub btn_neu_Click(sender As Object, e As EventArgs) Handles btn_neu.Click
        TextBox_Name.Text = ""
        ComboBox_Bondrucker.Text = ""
        Panel_ArtikelgruppenFarbe.BackColor = Color.White

        CheckBox_AGInTouchAusblenden.Checked = False
        TextBox_Name.Focus()

    End Sub

    Private Sub ListView_Artikelgruppen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Artikelgruppen.SelectedIndexChanged
        If ListView_Artikelgruppen.SelectedItems.Count > 0 Then
            ' Rows with an empty first column carry no array index and are ignored.
            If ListView_Artikelgruppen.SelectedItems(0).Text = "" Then Exit Sub
            btn_loeschen.Enabled = True
            ' The first column's text is the index into Artikelgruppen, converted implicitly to
            ' Integer.
            Dim index As Integer = ListView_Artikelgruppen.SelectedItems(0).Text
            TextBox_Name.Text = Artikelgruppen(index).Name
            Panel_ArtikelgruppenFarbe.BackColor = Artikelgruppen(index).Farbe
            ComboBox_Bondrucker.Text = Artikelgruppen(index).Bondrucker
            CheckBox_AGInTouchAusblenden.Checked = Artikelgruppen(index).intouchausblenden
        End If
    End Sub

    ''' <summary>
    ''' Deletes by blanking the slot in place rather than shrinking the array. An empty Name marks
    ''' the slot as free, which btn_hinzufügen_Click uses when it looks for a slot to reuse.
    ''' </summary>
    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click
        If ListView_Artikelgruppen.SelectedItems(0).Text = "" Then Exit Sub

        Artikelgruppen(ListView_Artikelgruppen.SelectedItems(0).Text).Name = ""
        Artikelgruppen(ListView_Artikelgruppen.SelectedItems(0).Text).Farbe = Color.White
        Artikelgruppen(ListView_Artikelgruppen.SelectedItems(0).Text).Bondrucker = ""
        Artikelgruppen(ListView_Artikelgruppen.SelectedItems(0).Text).Position = 0
        Artikelgruppen(ListView_Artikelgruppen.SelectedItems(0).Text).intouchausblenden = 0


        SpeichereArtikelgruppen()
        ListeArtikelGruppen()
    End Sub

    ''' <summary>
    ''' Copies the editor fields into the selected group, persists all groups, then patches the
    ''' selected row's sub-items directly instead of rebuilding the list, so the selection survives.
    ''' It is called after colour changes, checkbox clicks and focus loss, and does nothing without
    ''' a selection or with a blank name.
    ''' </summary>
    Private Sub ArtikelgruppeZwischenspeichern()
        Dim index As Integer
        Dim intouchtext As Boolean

        intouchtext = True

        If Trim(TextBox_Name.Text) = "" Or ListView_Artikelgruppen.SelectedItems.Count = 0 Then Exit Sub
        index = ListView_Artikelgruppen.SelectedItems(0).Text
        Artikelgruppen(index).Name = TextBox_Name.Text
        Artikelgruppen(index).Farbe = Panel_ArtikelgruppenFarbe.BackColor
        Artikelgruppen(index).Bondrucker = ComboBox_Bondrucker.Text
        Artikelgruppen(index).intouchausblenden = CheckBox_AGInTouchAusblenden.Checked
        SpeichereArtikelgruppen()
        ListView_Artikelgruppen.SelectedItems(0).SubItems(1).Text = Artikelgruppen(index).Name
        ListView_Artikelgruppen.SelectedItems(0).SubItems(2).Text = Artikelgruppen(index).Farbe.ToArgb.ToString
        ' Sub-item 3 shows the group colour as its background, while its text shows the hide flag.
        ListView_Artikelgruppen.SelectedItems(0).SubItems(3).BackColor = Artikelgruppen(index).Farbe
        ' The flag is compared as a number: 0 (False) clears the text, and the value of
        ' intouchtext, which is True, shows "ausblenden".
        Select Case Artikelgruppen(index).intouchausblenden
            Case 0
                ListView_Artikelgruppen.SelectedItems(0).SubItems(3).Text = ""
            Case intouchtext
                ListView_Artikelgruppen.SelectedItems(0).SubItems(3).Text = "ausblenden"

        End Select

        ListView_Artikelgruppen.SelectedItems(0).SubItems(4).Text = Artikelgruppen(index).Bondrucker

    End Sub

    ''' <summary>
    ''' Without a selection, the first free slot is used; with a selection, the selected group is
    ''' overwritten.
    ''' </summary>
    Private Sub btn_hinzufügen_Click(sender As Object, e As EventArgs) Handles btn_hinzufügen.Click
        If Trim(TextBox_Name.Text) = "" Then
            MessageboxSelf("Bitte Bezeichnung/Name wählen!", "Name fehlt", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Index As Integer = -1

        If ListView_Artikelgruppen.SelectedItems.Count = 0 Then
            ' Free-slot search starts at 1, so slot 0 is never assigned here. If slots 1 and 2 are
            ' named and slot 3 is empty, Index becomes 3.
            For i = 1 To MaxArtikelGruppenEver - 1
                If Artikelgruppen(i).Name = "" Then
                    Index = i
                    Exit For
                End If
            Next
            ' An Index of -1 means every slot in the searched range already has a name.
            If Index = -1 Then
                MsgBox("Bitte zuerst einen Eintrag wählen oder erstellen+wählen und dann bearbeiten!")
                Exit Sub
            End If
        Else
            Index = ListView_Artikelgruppen.SelectedItems(0).Text
        End If

        Artikelgruppen(Index).Name = TextBox_Name.Text
        Artikelgruppen(Index).Farbe = Panel_ArtikelgruppenFarbe.BackColor
        Artikelgruppen(Index).Bondrucker = ComboBox_Bondrucker.Text
        Artikelgruppen(Index).intouchausblenden = CheckBox_AGInTouchAusblenden.Checked
        SpeichereArtikelgruppen()
        ListeArtikelGruppen()
        ' Resets the editor after saving so the next entry starts empty.
        TextBox_Name.Text = ""
        ComboBox_Bondrucker.Text = ""
        Panel_ArtikelgruppenFarbe.BackColor = Color.White
        TextBox_Name.Focus()
    End Sub

    Private Sub Panel_ArtikelgruppenFarbe_DoubleClick(sender As Object, e As EventArgs) Handles Panel_ArtikelgruppenFarbe.DoubleClick
        ' Presetting the dialog with the current colour means a cancelled dialog returns that same
        ' colour, so the save that follows leaves the group unchanged.
        ColorDialog1.Color = Panel_ArtikelgruppenFarbe.BackColor
        ColorDialog1.ShowDialog()

        Panel_ArtikelgruppenFarbe.BackColor = ColorDialog1.Color
        ArtikelgruppeZwischenspeichern()
    End Sub

    ''' <summary>
    ''' Same sequence as the panel double-click: pick a colour, show it in the panel, and save it to
    ''' the selected group at once.
    ''' </summary>
    Private Sub Button_FarbeAGAendern_Click(sender As Object, e As EventArgs) Handles Button_FarbeAGAendern.Click
        ColorDialog1.Color = Panel_ArtikelgruppenFarbe.BackColor
        ColorDialog1.ShowDialog()

        Panel_ArtikelgruppenFarbe.BackColor = ColorDialog1.Color
        ArtikelgruppeZwischenspeichern()
    End Sub

    ''' <summary>
    ''' Opens a fixed web page in the system's default browser via Process.Start.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_SMS.LinkClicked
        Process.Start("https://trck.shl7.de/c/AFFILIATE_ID")
    End Sub

    ''' <summary>
    ''' Copies the SMS fields into My.Settings first, so the values are held even when validation
    ''' below rejects them. My.Settings.Save is not called in this method.
    ''' </summary>
    Private Sub Button_SMSTest_Click(sender As Object, e As EventArgs) Handles Button_SMSTest.Click
        My.Settings.SMSAPI = TextBox_SMSAPI.Text
        My.Settings.SMSAbsender = TextBox_SMSAbsender.Text
        My.Settings.SMSEmpfaenger = TextBox_SMSEmpfaenger.Text
        My.Settings.SMSTagab = CheckBox_SMSTag.Checked
        My.Settings.SMSPeriode = CheckBox_SMSPeriode.Checked

        ' The API key must have at least 64 characters; longer keys pass this check.
        If My.Settings.SMSAPI.Length < 64 Then
            MessageboxSelf("API Schlüssel muss 64 Zeichen lang sein", "API Schlüssel zu kurz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If My.Settings.SMSAbsender.Length < 3 Then
            MessageboxSelf("Absender muss mindestens 3 Zeichen lang sein", "Absender zu kurz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The recipient needs at least 9 characters, so an 8-character number is still rejected.
        If My.Settings.SMSEmpfaenger.Length <= 8 Then
            MessageboxSelf("Telefonnummer ist zu kurz!", "zu kurz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ErgebnisText As String
        ' SendeSMS returns a text describing the outcome, which is shown to the user as is.
        ErgebnisText = SendeSMS(My.Settings.SMSEmpfaenger, My.Settings.SMSAbsender, "SMS Test")

        MessageboxSelf(ErgebnisText, "Ergebnis SMS Versand", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Maps list position to a layout suffix and a display name. Any index other than 0–2 leaves
    ''' both settings as they were, but they are still saved.
    ''' </summary>
    Private Sub ComboBox_Touchlayout_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Touchlayout.SelectionChangeCommitted
        Select Case ComboBox_Touchlayout.SelectedIndex
            Case 0
                My.Settings.TouchLayout = ""
                My.Settings.TouchLayoutName = "Touchlayout Set Standard"
            Case 1
                My.Settings.TouchLayout = "_Alternativ_1"
                My.Settings.TouchLayoutName = "Touchlayout Set Alternativ 1"
            Case 2
                My.Settings.TouchLayout = "_Alternativ_2"
                My.Settings.TouchLayoutName = "Touchlayout Set Alternativ 2"
        End Select

        ' Saved immediately, so the choice persists without a separate confirmation.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Opens the speed-test panel over the system settings panel and collects environment warnings
    ''' before any measurement. The WLAN warning is set first, and the battery warning is appended
    ''' to it, so both can appear together.
    ''' </summary>
    Private Sub Button_MenueSpeedtest_Click(sender As Object, e As EventArgs) Handles Button_MenueSpeedtest.Click
        Label_SpeedtestTitel.Text = "Ermittelt die Leistungsfähigkeit dieser Station beim Zugriff auf " & FlexX_Datenverzeichnis

        Panel_Speedtest.Bounds = Panel_Grundeinstellungen_System.Bounds
        Panel_Speedtest.Visible = True
        Panel_Speedtest.BringToFront()
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the panel and the wait cursor paint before the slower WLAN and battery
        ' checks run.
        Application.DoEvents()

        Label_Prozessor.Text = InstallierterProzessor
        Label_Alert.Text = ""
        If PruefeObWLANVerbunden() = True Then

            Label_Alert.Text = "Eine WLAN Verbindung ist zu langsam!" & vbNewLine
            Label_Alert.Visible = True
            PictureBox_AlertLinks.Visible = True
            PictureBox_AlertRechts.Visible = True
        End If

        Label_Batteriestatus.Text = PruefeBatteriestand()

        ' Any non-empty battery status text is treated as running on battery.
        If Label_Batteriestatus.Text <> "" Then
            Label_Alert.Text += "Gerät in Akkubetrieb möglicherweise langsam!"
            Label_Alert.Visible = True
            PictureBox_AlertLinks.Visible = True
            PictureBox_AlertRechts.Visible = True
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a 100001-element record array in the shared SpeedTestDaten field and serializes it to
    ''' the given file name in the data directory, producing a large file of the same content on
    ''' every call.
    ''' </summary>
    Public Sub SchreibeGroßeDatei(ByVal Dateiname As String)
        ' ReDim allocates a fresh array on each call, so element 0 holds default values and every
        ' file starts from the same state.
        ReDim SpeedTestDaten(100000)
        Dim FileStream As System.IO.FileStream = Nothing

        For i = 1 To 100000
            ' Each value adds 16700.76543 to the previous one, starting from element 0's default
            ' of 0. Element 1 becomes 16700.76543 and element 2 becomes 33401.5308.
            SpeedTestDaten(i).GroßeZahl = SpeedTestDaten(i - 1).GroßeZahl + 16700.76543
            SpeedTestDaten(i).LangerText = "hiaksdf asdfiaksdfmaösdfasm dapsdf8 a0sd8 fhasd fnasdu aghsdpu föansd fuasgd7f pasud fhasu fpasgdufhasödifasdhfupasgdfuiba##asd# fa#sdf asodf asdzfasdnasmdfm, asdkf kasdfhasdfasdnf ansdfjashkdas ljansfdk nasdjkf böasdnf asdn fhashkjd afjklsdb fhasbdl fjöasbd fjkasb fasldjk fbasdj föajsdhzasdtasdpasdupfh asn dfjnasjdbf wjqnsdb södufbpasduf asydui f"
            SpeedTestDaten(i).LangerText1 = "hiaksdf asdfiaksdfmaösdfasm dapsdf8 a0sd8 fhasd fnasdu aghsdpu föansd fuasgd7f pasud fhasu fpasgdufhasödifasdhfupasgdfuiba##asd# fa#sdf asodf asdzfasdnasmdfm, asdkf kasdfhasdfasdnf ansdfjashkdas ljansfdk nasdjkf böasdnf asdn fhashkjd afjklsdb fhasbdl fjöasbd fjkasb fasldjk fbasdj föajsdhzasdtasdpasdupfh asn dfjnasjdbf wjqnsdb södufbpasduf asydui f"
        Next
        Try
            Dim DateiPfad As String = System.IO.Path.Combine(FlexX_Datenverzeichnis, Dateiname)
            ' FileMode.Create replaces an existing file of the same name, so repeated rounds reuse
            ' the same ten names.
            FileStream = New System.IO.FileStream(DateiPfad, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Serialize(FileStream, SpeedTestDaten)
        Catch
        Finally
            If FileStream IsNot Nothing Then FileStream.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' After a confirmation prompt, runs two timed passes. Each pass makes three rounds of writing
    ''' ten large files and then deleting them, 30 writes and 30 deletes in total. The elapsed time
    ''' of the second pass is the one stored and logged.
    ''' </summary>
    Private Sub Button_Speedtest_Click(sender As Object, e As EventArgs) Handles Button_Speedtest.Click
        Dim MeldungBox As DialogResult

        MeldungBox = MessageboxSelf("Bitte beenden Sie andere Netzwerkarbeitsplätze, bevor Sie die Geschwindigkeitsmessung vornehmen!" & vbNewLine & vbNewLine & "Soll der Geschwindigkeitstest gestartet werden?", _
                                   "Speedtest",
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Exclamation)

        ' Only an explicit No aborts; any other result starts the test.
        If MeldungBox = Windows.Forms.DialogResult.No Then Exit Sub

        Dim x As Integer
        Dim MessErgebnis As Long


        For m = 0 To 1

            Me.Cursor = Cursors.WaitCursor
            Dim ProgressbarStand As Double
            ProgressbarStand = 0

            Button_Speedtest.Text = "Schreibe Testdaten " & (m + 1).ToString & "/2"
            Panel_Progressbar.Visible = True
            BODrawProgress(Panel_Progressbar, ProgressbarStand, Color.Orange, Color.OrangeRed, 20, 0, "Speedtest")

            ' Timing starts after the progress bar is drawn and covers all writes, deletes and
            ' progress repaints in this pass.
            Dim myDateStart = Now
            For i = 1 To 10
                ' Writes advance the bar by 2 and deletes by 1.333. Thirty of each give 60 +
                ' 39.99, so a pass ends just under 100.
                ProgressbarStand = ProgressbarStand + 2
                MDL_RoundedProgressBar.BODrawProgress(Panel_Progressbar, ProgressbarStand, Nothing, Nothing, Nothing, Nothing, "")
                Application.DoEvents()
                SchreibeGroßeDatei("Speedtest" & i.ToString & ".temp")
            Next

            For i = 1 To 10
                ProgressbarStand = ProgressbarStand + 1.333
                MDL_RoundedProgressBar.BODrawProgress(Panel_Progressbar, ProgressbarStand, Nothing, Nothing, Nothing, Nothing, "")
                Application.DoEvents()
                System.IO.File.Delete(System.IO.Path.Combine(FlexX_Datenverzeichnis, "Speedtest" & i.ToString & ".temp"))
            Next

            For i = 1 To 10
                ProgressbarStand = ProgressbarStand + 2
                MDL_RoundedProgressBar.BODrawProgress(Panel_Progressbar, ProgressbarStand, Nothing, Nothing, Nothing, Nothing, "")
                Application.DoEvents()
                SchreibeGroßeDatei("Speedtest" & i.ToString & ".temp")
            Next

            For i = 1 To 10
                ProgressbarStand = ProgressbarStand + 1.333
                MDL_RoundedProgressBar.BODrawProgress(Panel_Progressbar, ProgressbarStand, Nothing, Nothing, Nothing, Nothing, "")
                Application.DoEvents()
                System.IO.File.Delete(System.IO.Path.Combine(FlexX_Datenverzeichnis, "Speedtest" & i.ToString & ".temp"))
            Next

            For i = 1 To 10
                ProgressbarStand = ProgressbarStand + 2
                MDL_RoundedProgressBar.BODrawProgress(Panel_Progressbar, ProgressbarStand, Nothing, Nothing, Nothing, Nothing, "")
                Application.DoEvents()
                SchreibeGroßeDatei("Speedtest" & i.ToString & ".temp")
            Next

            For i = 1 To 10
                ProgressbarStand = ProgressbarStand + 1.333
                MDL_RoundedProgressBar.BODrawProgress(Panel_Progressbar, ProgressbarStand, Nothing, Nothing, Nothing, Nothing, "")
                Application.DoEvents()
                System.IO.File.Delete(System.IO.Path.Combine(FlexX_Datenverzeichnis, "Speedtest" & i.ToString & ".temp"))
            Next

            ' Elapsed wall-clock time in milliseconds, rounded to a whole number.
            MessErgebnis = Math.Round(Now.Subtract(myDateStart).TotalMilliseconds, 0)

            ' One pixel of bar width per 100 ms, capped at 401. For example, 15000 ms gives 150
            ' px, and 45000 ms gives 450, which is capped to 401.
            x = Math.Round(MessErgebnis / 100, 0)
            If x > 401 Then x = 401

            Panel_Messergebnis.Width = x
            lbl_MessergebnisMS.Text = FormatNumber(MessErgebnis, 0, , , TriState.True) & " ms"
            lbl_Messergebnis.ForeColor = Color.White
            lbl_Messergebnis.Text = "Ihr System:"

            ' Both result labels are hidden first, and each branch below shows only the ones it
            ' uses.
            lbl_MessergebnisMS.Visible = False
            lbl_Messergebnis.Visible = False

            BODrawProgress(Panel_Progressbar, 0, Color.Red, Color.DarkRed, 20, 2, "")

            ' Rating bands: under 12000 ms and 12000–27999 ms both count as optimal; 28000–31999
            ' ms is ok, because the range check overlaps the branch before it and those values
            ' never reach it; 32000 ms and above is bad. For example, 30000 ms lands on orange
            ' "ok".
            If MessErgebnis < 12000 Then
                ' In the fastest band, only the millisecond label is used, placed 5 px to the
                ' right of the bar's end.
                lbl_MessergebnisMS.Text = "Ihr System: " & lbl_MessergebnisMS.Text
                lbl_MessergebnisMS.Left = Panel_Messergebnis.Left + Panel_Messergebnis.Width + 5
                lbl_MessergebnisMS.BackColor = Color.White
                lbl_MessergebnisMS.ForeColor = Color.Black
                lbl_MessergebnisMS.Visible = True

                Panel_Messergebnis.BackColor = Color.GreenYellow
                BODrawProgress(Panel_Progressbar, 100, Color.GreenYellow, Color.YellowGreen, 20, 0, "optimal")
                PictureBox_AlertLinks.Visible = False
                PictureBox_AlertRechts.Visible = False
                Label_Alert.Visible = False
            Else
                If MessErgebnis > 11999 And MessErgebnis < 28000 Then
                    lbl_MessergebnisMS.Left = Panel_Messergebnis.Left + Panel_Messergebnis.Width + 5
                    lbl_MessergebnisMS.Visible = True
                    lbl_MessergebnisMS.BackColor = Color.White
                    lbl_MessergebnisMS.ForeColor = Color.Black

                    ' Here the "Ihr System:" label sits inside the bar, 2 px from its left edge,
                    ' and the millisecond label follows the bar.
                    lbl_Messergebnis.Left = Panel_Messergebnis.Left + 2
                    lbl_Messergebnis.Visible = True
                    lbl_Messergebnis.BackColor = Color.GreenYellow
                    lbl_Messergebnis.ForeColor = Color.Black
                    Panel_Messergebnis.BackColor = Color.GreenYellow
                    BODrawProgress(Panel_Progressbar, 100, Color.GreenYellow, Color.YellowGreen, 20, 0, "optimal")
                    PictureBox_AlertLinks.Visible = False
                    PictureBox_AlertRechts.Visible = False
                    Label_Alert.Visible = False
                Else
                    If MessErgebnis > 25999 And MessErgebnis < 32000 Then
                        ' In the slower bands, the millisecond text is folded into the label
                        ' inside the bar, and the separate millisecond label stays hidden.
                        lbl_Messergebnis.Text = "Ihr System: " & lbl_MessergebnisMS.Text
                        lbl_Messergebnis.Left = Panel_Messergebnis.Left + 2
                        lbl_Messergebnis.BackColor = Color.Orange
                        lbl_Messergebnis.ForeColor = Color.Black
                        lbl_Messergebnis.Visible = True
                        Panel_Messergebnis.BackColor = Color.Orange
                        BODrawProgress(Panel_Progressbar, 100, Color.Orange, Color.OrangeRed, 20, 0, "ok")
                        PictureBox_AlertLinks.Visible = True
                        PictureBox_AlertRechts.Visible = True
                        Label_Alert.Text = "Möglich Maßnahmen: Tischnummern reduzieren"
                        Label_Alert.Visible = True
                    Else
                        lbl_Messergebnis.Text = "Ihr System: " & lbl_MessergebnisMS.Text
                        lbl_Messergebnis.Left = Panel_Messergebnis.Left + 2
                        lbl_Messergebnis.BackColor = Color.OrangeRed
                        lbl_Messergebnis.ForeColor = Color.White
                        lbl_Messergebnis.Visible = True
                        Panel_Messergebnis.BackColor = Color.OrangeRed
                        BODrawProgress(Panel_Progressbar, 100, Color.Red, Color.DarkRed, 20, 0, "bad")
                        PictureBox_AlertLinks.Visible = True
                        PictureBox_AlertRechts.Visible = True
                        Label_Alert.Text = "Dieses System ist nicht performant genug"

                        Label_Alert.Visible = True
                    End If
                End If
            End If

            ' The Exit For takes effect only after the second pass (m = 1), which is where the
            ' loop ends anyway.
            If m <> 0 Then Exit For

        Next

        Button_Speedtest.Text = " Speedtest erneut starten"
        Me.Cursor = Cursors.Default

        ' Stores the last measured value in My.Settings and writes it to the error log, so it can
        ' be seen later.
        My.Settings.SpeedTestResult = MessErgebnis
        ErrorLog("Speedtest: " & MessErgebnis.ToString, False)

    End Sub

    ''' <summary>
    ''' Saves the hide-in-touch flag as soon as the box is clicked.
    ''' </summary>
    Private Sub CheckBox_AGInTouchAusblenden_Click(sender As Object, e As EventArgs) Handles CheckBox_AGInTouchAusblenden.Click
        ArtikelgruppeZwischenspeichern()
    End Sub

    ''' <summary>
    ''' Leaving the printer box or the name box saves the edited group right away.
    ''' </summary>
    Private Sub ComboBox_Bondrucker_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Bondrucker.LostFocus, TextBox_Name.LostFocus
        ArtikelgruppeZwischenspeichern()

    End Sub

    ''' <summary>
    ''' Spreads the colours of the standard scheme over all named groups that are not hidden, in
    ''' slot order, and wraps around when the colours run out. With 3 colours and 5 such groups,
    ''' they get colours 0, 1, 2, 0, 1.
    ''' </summary>
    Private Sub Button_StandardFarbschema_Click(sender As Object, e As EventArgs) Handles Button_StandardFarbschema.Click
        Dim tempArray() As String

        ' The chosen scheme is one comma-separated string, and each entry is one colour.
        tempArray = Split(myColorSchemes(My.Settings.StandardFarbSchema), ",", -1, CompareMethod.Text)
        Dim ArrayIndex As Integer
        ArrayIndex = 0

        For i = 1 To MaxArtikelGruppenEver
            ' Hidden and unnamed groups keep their colour and do not use up a scheme entry.
            If Artikelgruppen(i).intouchausblenden = False And Artikelgruppen(i).Name <> "" Then
                ' The first two characters of each entry are dropped before the rest is converted
                ' with HEXtoColor.
                Artikelgruppen(i).Farbe = HEXtoColor(tempArray(ArrayIndex).Substring(2))
                ArrayIndex = ArrayIndex + 1
                If ArrayIndex > tempArray.Length - 1 Then ArrayIndex = 0
            End If
        Next

        SpeichereArtikelgruppen()
        ListeArtikelGruppen()

    End Sub

    ''' <summary>
    ''' Steps the scheme number down by one and redraws it. No lower bound is enforced here.
    ''' </summary>
    Private Sub PictureBox_FarbschemaLinks_Click(sender As Object, e As EventArgs) Handles PictureBox_FarbschemaLinks.Click, PictureBox_FarbschemaLinks.DoubleClick
        If IsNumeric(TextBox_Farbschema.Text) = False Then Exit Sub

        TextBox_Farbschema.Text = CInt(TextBox_Farbschema.Text) - 1
        ZeigeFarbSchema()
    End Sub

    ''' <summary>
    ''' Steps the scheme number up by one and redraws it. No upper bound is enforced here.
    ''' </summary>
    Private Sub PictureBox_FarbschemaRechts_Click(sender As Object, e As EventArgs) Handles PictureBox_FarbschemaRechts.Click, PictureBox_FarbschemaRechts.DoubleClick
        If IsNumeric(TextBox_Farbschema.Text) = False Then Exit Sub

        TextBox_Farbschema.Text = CInt(TextBox_Farbschema.Text) + 1
        ZeigeFarbSchema()

    End Sub


    ''' <summary>
    ''' Redraws the scheme after each key release, but only while the text is numeric, so partial or
    ''' empty input is ignored.
    ''' </summary>
    Private Sub TextBox_Farbschema_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Farbschema.KeyUp

        If IsNumeric(TextBox_Farbschema.Text) = False Then Exit Sub
        ZeigeFarbSchema()
    End Sub

End Class
