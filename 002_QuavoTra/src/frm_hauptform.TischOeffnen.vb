' Handles the table-selection side of the main form: clicks on table buttons, the on-screen digit
' pad for typing a table number, and a serial key reader. Clicks are routed by the mode held in
' WarteAufTischKlick, so a move takes two clicks, and the source is kept in QuellTischUmsetzen
' between them. Opening a table goes through OeffneTischVonBuchungsMaske, which locks the table,
' shows frm_buchen modally and can reopen it for automatic re-entry. Moving a table shifts its
' Tischliste entry, stored content and remote-display rows to the target number. Option Compare
' Text makes string comparisons, including the Select Case on button names, ignore case.
Option Compare Text

Imports System.Data.OleDb

Partial Public Class frm_hauptform
    Inherits System.Windows.Forms.Form

    'Multitischbetrieb: Funktion, wenn Tisch aus Liste (manueller Modus) ausgewählt wird
    Private Sub btnArrayTischButtons_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' No click is processed while no operator is signed in, i.e. while BedienerIndex is 0.
        If BedienerIndex = 0 Then Exit Sub

        ' The two paging buttons are told apart by name; every other button is a table, and its
        ' Name is taken as the table number.
        Select Case DirectCast(sender, Control).Name

            Case "T1<<"
                ' Jumping back to the first page makes the last button slot visible again and
                ' resets both page bounds to table 1 before the buttons are rebuilt.
                btnArrayTischButtons(MaxVisibleTischButtons).Visible() = True
                LetzterAngezeigterTischAufListe = 1
                ErsterAngezeigterTischAufListe = 1
                AktualisiereTischButtons()
                btn_focus.Focus()
            Case ">>"
                'Nächste 15 Tische anzeigen
                ErsterAngezeigterTischAufListe = LetzterAngezeigterTischAufListe
                ' The next page starts at the table number held in
                ' LetzterAngezeigterTischAufListe.
                AktualisiereTischButtons()
                btn_focus.Focus()

            Case Else

                ' WarteAufTischKlick selects what a table click means: 0 books, 1 prints an info
                ' receipt, 3 closes the bill, 4 and 5 pick the source and target of a move, 6
                ' unlocks. A value with no branch here only runs the common tail below.
                Select Case WarteAufTischKlick

                    Case 0
                        'Tisch buchen
                        Panel_Berichte.Visible = False
                        Panel_Funktionen.Visible = False

                        Tischnummer = DirectCast(sender, Control).Name
                        ' frm_buchen is shown modally inside this call, so the lines after it run
                        ' only once the booking dialog and any automatic re-entries have ended.
                        OeffneTischVonBuchungsMaske(Tischnummer, BedienerIndex)
                        UntereBefehlsButtonsNormalisieren()

                        WarteAufTischKlick = 0

                        ' With automatic logout set and no table change pending, the operator is
                        ' signed off at once, and Exit Sub skips the button refresh of the common
                        ' tail.
                        If My.Settings.BenutzerAutomatischAbmelden And Not Tischwechsel Then
                            BenutzerAbmeldenTischUebersicht()
                            Tischnummer = 0
                            BedienerIndex = 0
                            btn_focus.Focus()
                            Exit Sub
                        End If

                    Case 1
                        'Infobeleg drucken
                        Panel_Berichte.Visible = False
                        Panel_Funktionen.Visible = False

                        ' The form stays disabled while the receipt is produced, and both exit
                        ' paths of this branch enable it again.
                        Me.Enabled = False
                        Tischnummer = DirectCast(sender, Control).Name
                        'lief im Leeren, deshalb Tischprüfung
                        If Tischliste(Tischnummer).Gesperrt Then
                            MsgBox("Dieser Tisch ist durch " & Tischliste(Tischnummer).GesperrtDurch & " gesperrt")
                            Tischnummer = 0
                            Me.Enabled = True

                            If WelcherTischPlanIstAktiv = 0 Then
                                Panel_TischlisteManuell.Visible = True
                            End If

                            Panel_Funktionen.Visible = False
                            Exit Sub
                        End If

                        ' A receipt is printed only for an occupied table; a free table just
                        ' resets the mode and panels.
                        If Tischliste(Tischnummer).belegt Then
                            DruckDaten.Bedienername = Bediener(BedienerIndex).Name
                            DruckDaten.Bedienernummer = BedienerIndex
                            frm_buchen.Infodruck(1, Tischnummer, -1)
                        End If
                        UntereBefehlsButtonsNormalisieren()
                        WarteAufTischKlick = 0
                        If WelcherTischPlanIstAktiv = 0 Then
                            Panel_TischlisteManuell.Visible = True
                        End If

                        Panel_Funktionen.Visible = False
                        Me.Enabled = True

                    Case 3
                        'Tisch abmelden
                        Panel_Berichte.Visible = False
                        Panel_Funktionen.Visible = False
                        Me.Enabled = False
                        Tischnummer = DirectCast(sender, Control).Name
                        If Tischliste(Tischnummer).Gesperrt Then
                            MsgBox("Dieser Tisch ist durch " & Tischliste(Tischnummer).GesperrtDurch & " gesperrt")
                            Tischnummer = 0
                            Me.Enabled = True
                            Exit Sub
                        End If

                        ' When the operator may not open this table, the branch ends without
                        ' clearing WarteAufTischKlick, so the next table click is again handled as
                        ' closing a bill.
                        If DarfTischNichtOeffnen(Tischnummer, BedienerIndex) Then
                            btn_focus.Focus()
                            Me.Enabled = True
                            Exit Sub
                        End If

                        ' The table record is reloaded before its owner is compared, so the check
                        ' sees the stored BedienerIndex and not only what was held in memory.
                        LadeTischDatenbank(Tischnummer)

                        If Tischliste(Tischnummer).BedienerIndex <> BedienerIndex Then
                            Dim Ergebnis As DialogResult = MessageboxSelf("Das ist nicht Ihr Tisch!" & vbNewLine & "Möchten Sie diesen dennoch abschließen?", "Nicht Ihr Tisch", MessageBoxButtons.YesNo, MessageBoxIcon.Error)

                            ' Answering Yes takes the table over: the current operator becomes its
                            ' owner and the record is written back before billing.
                            If Ergebnis = DialogResult.Yes Then
                                Tischliste(Tischnummer).BedienerIndex = BedienerIndex
                                Tischliste(Tischnummer).BedienerName = Bediener(BedienerIndex).Name
                                SchreibeTischDatenbank(Tischnummer)
                            Else
                                Tischnummer = 0
                                btn_focus.Focus()
                                Me.Enabled = True
                                Exit Sub
                            End If

                        End If

                        ' Billing runs only for an occupied table.
                        If Tischliste(Tischnummer).belegt Then

                            DruckDaten.Bedienername = Bediener(BedienerIndex).Name
                            DruckDaten.Bedienernummer = BedienerIndex
                            frm_buchen.Abrechnung(3, Tischnummer, -1)
                        End If
                        UntereBefehlsButtonsNormalisieren()

                        ' The open-table view is refreshed through its button's click handler
                        ' after billing.
                        Button_offenetische.PerformClick()
                        WarteAufTischKlick = 0
                        If WelcherTischPlanIstAktiv = 0 Then
                            Panel_TischlisteManuell.Visible = True
                        End If

                        Panel_Funktionen.Visible = False
                        Me.Enabled = True

                    Case 4
                        'Tisch umsetzen von

                        Tischnummer = DirectCast(sender, Control).Name
                        ' A locked source cancels the whole move and returns to the manual table
                        ' list.
                        If Tischliste(Tischnummer).Gesperrt Then
                            MessageboxSelf("Dieser Tisch ist durch " & Tischliste(Tischnummer).GesperrtDurch & " gesperrt", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ZielTischUmsetzen = 0
                            WarteAufTischKlick = 0
                            Panel_TischlisteManuell.Visible = True
                            Panel_Funktionen.Visible = False
                            Exit Sub
                        End If

                        ' When not allowed, the branch ends with WarteAufTischKlick still 4, so
                        ' the next click is again taken as a move source.
                        If DarfTischNichtOeffnen(Tischnummer, BedienerIndex) Then
                            btn_focus.Focus()
                            Me.Enabled = True
                            Exit Sub
                        End If

                        ' Only an occupied table can be moved: the mode advances to 5, the
                        ' function button asks for the target, and the source number waits in
                        ' QuellTischUmsetzen. Clicking a free table simply drops the move.
                        If Tischliste(DirectCast(sender, Control).Name).belegt Then
                            WarteAufTischKlick = 5
                            Button_Funktion_TischUmsetzen.Text = " Zieltisch?"
                            QuellTischUmsetzen = DirectCast(sender, Control).Name
                        Else
                            WarteAufTischKlick = 0
                            Panel_TischlisteManuell.Visible = True
                            Panel_Funktionen.Visible = False

                        End If


                    Case 5
                        'Tisch umsetzen nach
                        ZielTischUmsetzen = DirectCast(sender, Control).Name
                        ' Clicking the source again cancels the move. Example: source 12 and
                        ' target 12 reset the target and mode without touching either table.
                        If QuellTischUmsetzen = ZielTischUmsetzen Then
                            ZielTischUmsetzen = 0
                            WarteAufTischKlick = 0
                            Exit Sub
                        End If

                        If Tischliste(ZielTischUmsetzen).Gesperrt Then
                            MessageboxSelf("Dieser Tisch ist durch " & Tischliste(ZielTischUmsetzen).GesperrtDurch & " gesperrt", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ZielTischUmsetzen = 0
                            WarteAufTischKlick = 0
                            Panel_Berichte.Visible = False
                            Panel_Funktionen.Visible = False
                            Panel_TischlisteManuell.Visible = True
                            Exit Sub
                        End If

                        ' A free target receives the source table through TischUmsetzen, but only
                        ' after the operator's right to open the target is checked. An occupied
                        ' target goes to TischWirdUmgesetzt instead.
                        If Not Tischliste(ZielTischUmsetzen).belegt Then
                            UntereBefehlsButtonsNormalisieren()
                            If DarfTischNichtOeffnen(ZielTischUmsetzen, BedienerIndex) Then
                                QuellTischUmsetzen = 0
                                ZielTischUmsetzen = 0
                            Else
                                TischUmsetzen(QuellTischUmsetzen, ZielTischUmsetzen)
                            End If

                        Else
                            TischWirdUmgesetzt(QuellTischUmsetzen, ZielTischUmsetzen)
                            UntereBefehlsButtonsNormalisieren()
                        End If

                        WarteAufTischKlick = 0
                        Panel_Berichte.Visible = False
                        Panel_Funktionen.Visible = False
                        Panel_TischlisteManuell.Visible = True


                    Case 6
                        'Tisch entsperren
                        Tischnummer = DirectCast(sender, Control).Name
                        ' Clears the lock of the clicked table (second argument False), with no
                        ' further checks in this branch.
                        SperreTischNummer(Tischnummer, False, "")
                        MessageboxSelf("Der Tisch " & Tischnummer.ToString & " wurde entsperrt!", "Tischsperre aufheben", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        WarteAufTischKlick = 0


                End Select
                ' Common tail for every click mode: the working table number is cleared, and the
                ' buttons are rebuilt unless the operator was signed off during booking.
                Tischnummer = 0
                'Tisch geklickt
                If InBuchungAbgemeldet = False Then
                    AktualisiereTischButtons()
                End If
                btn_focus.Focus()
        End Select


    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        ' Each digit key appends one digit while the entry is under four characters, so the
        ' longest number is 9999 and further presses are ignored. Example: 1, 2, 5 gives "125".
        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "0"
        End If

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        ' Same four-character cap for digit 1; every digit key below repeats it.
        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "1"
        End If

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "2"
        End If

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "3"
        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "4"
        End If

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "5"
        End If

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "6"
        End If

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Button1 enters 7; the button numbers do not follow the digits they enter.
        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "7"
        End If

    End Sub

    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "8"
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        If Label_Tischnummer.Text.Length < 4 Then
            Label_Tischnummer.Text &= "9"
        End If

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EingabeLoeschen.Click
        ' Clears the typed number so entry starts again.
        Label_Tischnummer.Text = ""

    End Sub


    ' ganz alter Mist - Tisch öffnen von der Tischübersicht
    Public Sub OeffneTischVonBuchungsMaske(ByVal Tischnummer As Integer, ByVal BedienerIndex As Integer)
        ' Booking is refused outright while the EFSTA fiscal connection was not found, before any
        ' lock is taken.
        If EFSTA_NichtGefunden Then
            MessageboxSelf("Ohne EFSTA Fiskalverbindung ist keine Buchung möglich. Bitte prüfen Sie die Einstellungen und den EFR Windows Dienst!", "Buchen nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Permission is checked before locking, so a refused operator never leaves the table
        ' locked.
        If DarfTischNichtOeffnen(Tischnummer, BedienerIndex) Then Exit Sub
        ' SperreTischNummer with True tries to lock the table. False means another station holds
        ' it, and that station's name is shown from GesperrtDurch.
        If Not SperreTischNummer(Tischnummer, True, "") Then
            MessageboxSelf("Dieser Tisch ist gerade durch die Station '" & Tischliste(Tischnummer).GesperrtDurch & "' gesperrt." & vbNewLine & vbNewLine & "Warten Sie bis der Tisch wieder zur Bearbeitung freigegeben wird!" & vbNewLine & vbNewLine & "Nach einem Systemausfall kann ein Tisch auch manuell über das Assistentenmenü oder über das Backoffice entsperrt werden.", "Tisch in Bearbeitung", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Tischnummer = 0
            Exit Sub
        End If

' Re-entry point: the booking dialog is shown again from here for each automatic re-entry.
doch_wiedereinstieg:
        ' The clock timer is stopped and KundenanzeigeZeit reset while the modal dialog is open;
        ' the timer is restarted once the dialog closes.
        Timer_Uhrzeit.Enabled = False
        KundenanzeigeZeit = 0

        ' This is reset before each dialog, so only a value set after this point, such as during
        ' the dialog, can stop the automatic re-entry.
        KeinAutomatischerWiedereinstieg = False
        ' The window size, position and state are saved to settings before the booking dialog
        ' opens.
        My.Settings.Fensterbreite = Me.Width
        My.Settings.Fensterhoehe = Me.Height
        My.Settings.FensterPosLeft = Me.Left
        My.Settings.FensterPosTop = Me.Top
        My.Settings.FensterMaximiert = Me.WindowState


        frm_buchen.ShowDialog()

        ' If a table view filter is active, the open-table view is refreshed through its click
        ' handler.
        If TischAnsichtsFilter <> 0 Then btn_offenetische_Click(Nothing, Nothing)

        Timer_Uhrzeit.Enabled = True
        ' First pass with automatic re-entry on: the table just booked is remembered and the
        ' dialog is shown again. Otherwise a remembered table is locked and reopened, and the loop
        ' ends when none is remembered or the lock fails. Example: setting on, table 7 booked,
        ' nothing remembered yet gives AutomatischerWiedereinstiegTischnummer 7, and the dialog
        ' reopens.
        If AutomatischerWiedereinstiegTischnummer = 0 And My.Settings.AutomatischerWiedereinstieg _
            And Not KeinAutomatischerWiedereinstieg Then
            AutomatischerWiedereinstiegTischnummer = Tischnummer
        Else
            'letzten Tisch öffnen
            If AutomatischerWiedereinstiegTischnummer = 0 Then
                GoTo normal_weitermachen
            End If
            ' A failed lock clears the remembered table, so the next booking starts without
            ' re-entry.
            If Not SperreTischNummer(AutomatischerWiedereinstiegTischnummer, True, "") Then
                MessageboxSelf("Dieser Tisch ist durch " & Tischliste(AutomatischerWiedereinstiegTischnummer).GesperrtDurch & " gesperrt", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                AutomatischerWiedereinstiegTischnummer = 0
                GoTo normal_weitermachen
            End If
        End If
        GoTo doch_wiedereinstieg

normal_weitermachen:

        ' When no operator is left, or the operator was signed off inside the booking, the
        ' overview is reset: panels hidden, table labels removed, customer display cleared and the
        ' click mode reset.
        If BedienerIndex = 0 Or InBuchungAbgemeldet Then
            Panel_Berichte.Visible = False
            Panel_Funktionen.Visible = False
            Me.BackgroundImage = Nothing
            LoescheLabelArray()
            BedienerIndex = 0
            Picture_Fingerprint.Visible = False
            BenutzerAbmeldenTischUebersicht()
            btn_focus.Focus()
            KundenAnzeigeAusgabe("#", "#")
            WarteAufTischKlick = 0
            UntereBefehlsButtonsNormalisieren()

        End If
    End Sub


    'Tisch per Nummerneingabe öffnen
    Private Sub btn_TischOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TischOeffnen.Click

        ' Non-numeric text is discarded, with no message.
        If Not IsNumeric(Label_Tischnummer.Text) Then
            Label_Tischnummer.Text = ""
            Exit Sub
        End If

        Tischnummer = CInt(Label_Tischnummer.Text)

        ' Accepts 1 up to MaxTischAnzahlEver - 1. With MaxTischAnzahlEver 1000, "0999" opens table
        ' 999, while "1000" or "0" only clears the entry.
        If Tischnummer < 1 Or Tischnummer > MaxTischAnzahlEver - 1 Then
            Label_Tischnummer.Text = ""
            Exit Sub
        End If

        ' When a table view filter is active, the open-table handler runs first, as it also does
        ' after the booking dialog.
        If TischAnsichtsFilter <> 0 Then btn_offenetische_Click(sender, e)

        OeffneTischVonBuchungsMaske(Tischnummer, BedienerIndex)
        UntereBefehlsButtonsNormalisieren()

        WarteAufTischKlick = 0

        Label_Tischnummer.Text = ""
        Tischnummer = 0

        ' Automatic logout signs the operator off after booking unless a table change is pending.
        ' Otherwise the buttons are rebuilt, unless the operator was already signed off during
        ' booking.
        If My.Settings.BenutzerAutomatischAbmelden And Not Tischwechsel Then
            BenutzerAbmeldenTischUebersicht()
            BedienerIndex = 0
        Else
            If Not InBuchungAbgemeldet Then
                AktualisiereTischButtons()
            End If
        End If ' Bediener abmelden


    End Sub

    Public Sub ZeigeGrundSchirmxX()
        ' Layout is suspended while the background is set and each table button and its text box
        ' are hidden, so the form lays out once.
        Me.SuspendLayout()

        ShowBackGroundImage()
        Panel_TischlisteManuell.Visible = False
        For INDEX = 1 To MaxVisibleTischButtons
            btnArrayTischButtons(INDEX).Visible = False
            btnArrayTischTextBox(INDEX).Visible = False
        Next INDEX

        Me.ResumeLayout()
    End Sub

    Public Sub ShowBackGroundImage()
        ' Without a cached background image, the current background is kept.
        If HintergrundBildImSpeicher Is Nothing Then Exit Sub
        Try
            Me.BackgroundImageLayout = ImageLayout.Stretch
            Me.BackgroundImage() = HintergrundBildImSpeicher
        Catch
            MsgBox("Fehler beim Hintergrundbild!")
        End Try
    End Sub

    'untere Befehlsbuttons zurücksetzen
    Public Sub UntereBefehlsButtonsNormalisieren()
        ' Resets the three function buttons' colours and captions, including the " Zieltisch?"
        ' prompt set while a move waits for its target.
        Button_Funktionen_Infobeleg.BackColor = Color.White
        Button_Funktionen_Infobeleg.Text = " Infobeleg"

        Button_Funktion_TischUmsetzen.BackColor = Color.White
        Button_Funktion_TischUmsetzen.Text = " Tisch umsetzen"

        Button_Funktionen_Rechnung.BackColor = Color.White
        Button_Funktionen_Rechnung.Text = " Rechnung"

    End Sub

    ''' <summary>
    ''' Runs when the serial key reader sends data; SerialPort raises this event on a secondary
    ''' thread.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        Dim SerialPort As System.IO.Ports.SerialPort
        SerialPort = CType(sender, System.IO.Ports.SerialPort)

        Dim t As String

        ' Takes whatever is buffered, strips CR and LF, and replaces the content of TastaturPuffer
        ' with it. The key code itself reaches the form only through that buffer.
        t = SerialPort.ReadExisting
        t = Replace(t, vbCr, "")
        t = Replace(t, vbLf, "")

        TastaturPuffer.Clear()
        TastaturPuffer.Append(t)

        ' An Enter keystroke is sent to the active window so that its key handling runs. While a
        ' new key code is awaited it is always sent; otherwise it is withheld when
        ' NichtAufSchluesselReagieren is set and RS232_Kellnerschloss is not.
        If AufNeuenSchluesselCodeWarten Then
            ' Wenn Schlüsselbetätigung erwartet wird, dann ohne Bediener Berechtigung
            SendKeys.SendWait("{ENTER}")
        Else
            If NichtAufSchluesselReagieren And Not RS232_Kellnerschloss Then
                Exit Sub
            End If

            SendKeys.SendWait("{ENTER}")
        End If

    End Sub

    Private Sub SerialPort1_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles SerialPort1.ErrorReceived
        ' Each serial error raises a message box.
        MsgBox("Fehler bei der Kommunikation über den Seriellen Port -'SerialPort1_ErrorReceived'")
    End Sub

    'für Touch Geräte, die keine Scroll Buttons haben 
    Private Sub btn_focus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_focus.GotFocus

        ' In NoMausModus, the pointer is moved to the point given by the form's width and height
        ' whenever the focus button gets focus.
        If NoMausModus Then
            Cursor.Position = New Point(Me.Width, Me.Height)
        End If

    End Sub

    Private Sub txt_Tischnummer_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' The flag records that the number is being typed into txt_Tischnummer, and it is cleared
        ' again when that box loses focus.
        ManuelleTischNummernEingabeIn_txt_Tischnummer = True
    End Sub


    Private Sub txt_Tischnummer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' The label text goes to PruefeTastaturEingabe only once it is longer than four
        ' characters, which the digit pad alone never produces.
        If Label_Tischnummer.Text.Length > 4 Then
            PruefeTastaturEingabe(Label_Tischnummer.Text)
        End If
    End Sub

    Private Sub txt_Tischnummer_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        ManuelleTischNummernEingabeIn_txt_Tischnummer = False
    End Sub


    'Tisch (datenbank) umsetzen
    Public Sub TischUmsetzen(ByVal von As Integer, ByVal nach As Integer)

        ' The target entry takes the source's occupancy, owner, booking ID, dates, total and
        ' customer number, and the source is then emptied.
        Tischliste(nach).belegt = True
        Tischliste(nach).BedienerIndex = Tischliste(von).BedienerIndex
        Tischliste(nach).BedienerName = Tischliste(von).BedienerName
        Tischliste(nach).Buchungs_ID = Tischliste(von).Buchungs_ID
        Tischliste(nach).Erstellungsdatum = Tischliste(von).Erstellungsdatum
        Tischliste(nach).LetzteAenderung = Tischliste(von).LetzteAenderung
        Tischliste(nach).Summe = Tischliste(von).Summe
        Tischliste(nach).Kundennummer = Tischliste(von).Kundennummer

        Tischliste(von).belegt = False
        Tischliste(von).BedienerIndex = 0
        Tischliste(von).BedienerName = ""
        Tischliste(von).Buchungs_ID = ""
        Tischliste(von).Erstellungsdatum = Nothing
        Tischliste(von).LetzteAenderung = Nothing
        Tischliste(von).Summe = 0
        Tischliste(von).Kundennummer = ""
        'Multi Tisch Array Daten mit umsetzen

        Tischliste(nach).Ausgabenummer = Tischliste(von).Ausgabenummer
        ' Ausgabenummer and MultiTisch are copied from the source but not cleared there.
        Tischliste(nach).MultiTisch = Tischliste(von).MultiTisch


        ' Both records are written first. Then the source content is loaded, saved under the
        ' target number, and only after that is the source file deleted.
        SchreibeTischDatenbank(nach)
        SchreibeTischDatenbank(von)

        LadeTischInhalt(von, False)
        SpeichereTischInhalt(nach)
        LoescheTischFile(von)

        ' The change log records the move under the source table number, e.g. "Tisch umsetzen 12 >
        ' 30".
        SchreibeAenderungsProtokollEintrag(1, 0, BedienerIndex, von, "Tisch umsetzen " & von.ToString & " > " & nach.ToString, "", 0)

        ' Remote-display rows of the moved booking are renumbered to the target table. The booking
        ' ID is read from the target entry because the source's was just cleared, and the ?
        ' placeholder is filled by position, since OleDb ignores parameter names.
        Using myConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
            Dim strsql_update As String
            strsql_update = "UPDATE Ferndisplay SET Tisch=" & nach.ToString() & " WHERE Buchungsnummer=?;"
            Using theAdapter As New OleDbCommand(strsql_update, myConnection)
                theAdapter.Parameters.AddWithValue("@Buchungsnummer", Tischliste(nach).Buchungs_ID)

                theAdapter.Connection.Open()
                Dim i As Integer = CInt(theAdapter.ExecuteScalar())
                theAdapter.Connection.Close()
                theAdapter.Dispose()
            End Using
        End Using

    End Sub


    ' offene Tische mit Label direkt auf Tischplan zeichnen
    Public Sub ZeigeOffeneTischDatenAmPlan()

        ' Plan elements 1 to 200 are scanned, and an active element with a table number gets a
        ' label only when that table is occupied.
        For TischnummerIndex = 1 To 200
            If TischplanElemente(TischnummerIndex).Aktiv And TischplanElemente(TischnummerIndex).Tischnummer <> 0 Then
                ' Label auf Grafik kopieren
                If Tischliste(TischplanElemente(TischnummerIndex).Tischnummer).belegt = True Then
                    Neuerlabel(TischplanElemente(TischnummerIndex))
                End If
            End If
        Next TischnummerIndex

    End Sub

    Public Sub LoescheLabelArray()
        Dim INDEX As Integer

        ' Labels 0 to LabelAufTischGrafikIndex - 1 are disposed and the counter reset, so the
        ' array counts from 0 again.
        For INDEX = 0 To LabelAufTischGrafikIndex - 1
            TableNumberLabelArray(INDEX).Dispose()
        Next INDEX


        LabelAufTischGrafikIndex = 0

    End Sub

End Class
