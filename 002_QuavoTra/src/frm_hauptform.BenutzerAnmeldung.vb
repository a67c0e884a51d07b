' Collects operator keypad input, evaluates it as a login, logout or customer-card entry, and
' drives the main form's clock timer. The digit buttons append to TastaturPuffer and show one
' masked character per digit. Tastaturpufferauswerten passes the buffer to PruefeTastaturEingabe
' and branches on the returned code, then clears the buffer. Login calls
' BenutzerAnmeldenTischUebersicht, which sets the buttons by the operator's rights and reopens the
' last table plan; logout calls BenutzerAbmeldenTischUebersicht, which hides them again. The timer
' also clears the customer display, fires the daily SMS report and closes the program at day end.
' Option Compare Text makes every string "=" and "<>" below case-insensitive.
Option Compare Text

Partial Public Class frm_hauptform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two paths: a pending manual table-number entry is handed to the table-open button, otherwise
    ''' the buffered keys are evaluated; an empty buffer changes nothing.
    ''' </summary>
    Public Sub Tastaturpufferauswerten()

        If ManuelleTischNummernEingabeIn_txt_Tischnummer = True Then

            ' ist ein manuelles Buch angestossen worden
            btn_TischOeffnen.PerformClick()
            ' Cleared after the click so the next entry starts from an empty buffer.
            TastaturPuffer.Clear()
            lbl_status.Text = "" 'gedrückte Tasten zeigen wir nicht an

        Else

            'in Tastaturpuffer stehen die Tasteneingaben drin
            'zuerst mal numerisch eingetippt?

            If TastaturPuffer.Length > 0 Then

                ' Code 1 is a known operator, 2 a logout, 3 a scanned card, and anything else only
                ' blanks the status. The branches then read BedienerIndex and
                ' KundenNummerDerzeitAngemeldet, so these must already point at the matching
                ' operator or customer.
                Select Case PruefeTastaturEingabe(TastaturPuffer.ToString)

                    Case 1
                        'Nummer ist bekannt

                        Picture_Fingerprint.Visible = False

                        ' A full overview login happens when the setting demands it or the
                        ' operator has manager rights; any other operator goes straight to
                        ' booking.
                        If My.Settings.Tischanmeldungerforderlich = True Then

                            ' Anmeldung vorgeschrieben

                            BenutzerAnmeldenTischUebersicht()

                        Else

                            ' Anmeldung nur im Falle von Sperrfunktionen etc. notwendig
                            ' Normalfall

                            If Bediener(BedienerIndex).ManagerRecht = True Then

                                ' ist ein Manager - immer anmelden und zum Backoffice

                                BenutzerAnmeldenTischUebersicht()

                            Else

                                ' The operator index doubles as the table number (operator 5 opens
                                ' table 5) and is reset to 0 afterwards so no table stays selected
                                ' on the main form.
                                Tischnummer = BedienerIndex
                                OeffneTischVonBuchungsMaske(Tischnummer, BedienerIndex)
                                Tischnummer = 0

                            End If

                        End If

                        'kann hervorgerufen worden sein durch manuelle Anmeldung, Auflegen eines Fingers oder durch Sperrfunktionen
                        'wenn also alles paletti, zur Buchung
                        If My.Settings.AutomatischZeiterfassunganmeldung = True Then

                            ' Clocking in only when not already clocked in keeps one open
                            ' time-recording entry per operator.
                            If IstZeiterfassungAngemeldet(BedienerIndex) = False Then

                                ZeiterfassungAnmelden(BedienerIndex, True)

                            End If

                        End If

                        ' Manager-only users get an emptied plan, and the overview login runs
                        ' again here even if it already ran above.
                        If Bediener(BedienerIndex).IstNurManager = True Then

                            ShowBackGroundImage()

                            'nur Manager darf keine Tische öffnen daher ohne Werte erst mal anzeigen
                            LoescheLabelArray()
                            BenutzerAnmeldenTischUebersicht()

                            ' Focus is parked on btn_focus, as the digit handlers also do.
                            btn_focus.Focus()

                        End If
                    ' The BenutzerJetztAbmelden flag picks the path: with it set, the open booking
                    ' form is saved and closed, but the overview is not cleared on this pass.
                    Case 2
                        'Aus = ausgeloggt

                        If BenutzerJetztAbmelden = True Then

                            'Falls Buchungsform noch offen aber im Backoffice Bediener gewechselt hat muss auch dort verlassen werden
                            frm_buchen.Cursor = Cursors.WaitCursor

                            ' All three saves run before frm_buchen.Close, while the booking form
                            ' still holds the table's data.
                            frm_buchen.textbox_statusmeldungen.Text = "verarbeite Buchung ..."

                            'Tisch speichern
                            SpeichereTischInhalt(Tischnummer)
                            frm_buchen.SpeichereTischDatenInTStatus(Tischnummer, False)
                            frm_buchen.NeueArtikelVerarbeiten(Tischnummer)

                            frm_buchen.Cursor = Cursors.Default
                            frm_buchen.Close()

                            ' The flag is reset so the next logout input clears the overview
                            ' instead.
                            BenutzerJetztAbmelden = False

                        Else

                            'in jedem Fall alle angezeigten Tischdaten löschen und nichts anzeigen
                            LoescheLabelArray()
                            BenutzerAbmeldenTischUebersicht()

                            Picture_Fingerprint.Visible = False
                            lbl_status.Text = ""

                        End If

                    ' Loads the customer and fills the customer-card panel from KundenInfo.
                    Case 3
                        'Kartennummer wurde gescannt

                        LadeKundenDatenbank(KundenNummerDerzeitAngemeldet, "", "")

                        lbl_KunuNummer.Text = "Kundennummer " & KundenInfo.Kundennummer & " | Kartennummer " & KundenInfo.Kartennummer

                        If KundenInfo.Kurzname <> "" Then

                            lbl_KunuName.Text = KundenInfo.Kurzname

                        Else

                            ' Trim strips only the outer spaces, so empty inner parts leave gaps:
                            ' Anrede "Herr", empty Titel and Firma, Vorname "A", Nachname "B"
                            ' gives "Herr   A B".
                            lbl_KunuName.Text = Trim(KundenInfo.Anrede & " " & KundenInfo.Titel & " " & KundenInfo.Firma & " " & KundenInfo.Vorname & " " & KundenInfo.Nachname)

                        End If

                        ' An empty Adresse still leaves the leading ", " because Trim removes
                        ' spaces only.
                        lbl_KunuAdresse.Text = Trim(KundenInfo.Adresse & ", " & KundenInfo.Plz & " " & KundenInfo.Ort & " " & KundenInfo.Land)

                        ' A negative balance is labelled as a liability; zero or above is labelled
                        ' as credit.
                        If KundenInfo.Kontostand < 0 Then

                            lbl_KunuSumme.Text = "Verbindlichkeit: " & My.Settings.Waehrungskuerzel & " " & FormatNumber(KundenInfo.Kontostand, 2)

                        Else

                            lbl_KunuSumme.Text = "Guthaben: " & My.Settings.Waehrungskuerzel & " " & FormatNumber(KundenInfo.Kontostand, 2)

                        End If

                        If KundenInfo.KarteAktiv = False Then

                            lbl_KunuSumme.Text &= "   INAKTIV"

                        End If

                        lbl_KunuPunkte.Text = "Punktestand: " & FormatNumber(KundenInfo.Punktestand, 0) & " Punkte"

                        If KundenInfo.Kredit = True Then

                            lbl_KunuPunkte.Text &= " /  Kreditrahmen: " & FormatNumber(KundenInfo.Kredithoehe, 2)

                        End If

                        Panel_Kundenkarte.BringToFront()

                        'die Freie nummer von oben suchen und nr in btn_KundenkarteSofortverkauf anzeigen

                        Dim Tischnummer As Integer
                        ' This local Tischnummer shadows the form's field. The search below runs
                        ' from MaxTischAnzahlEver - 1 down to 1 (table 0 is never checked) for the
                        ' highest free, unlocked, active table; if none qualifies, the button
                        ' shows table 0.
                        Tischnummer = 0

                        ' Example: with MaxTischAnzahlEver 100, tables 99 and 98 occupied and 97
                        ' free, the loop stops at 97.
                        For i = MaxTischAnzahlEver - 1 To 1 Step -1

                            If Tischliste(i).belegt = False And Tischliste(i).Gesperrt = False And Tischliste(i).aktiv = True Then

                                Tischnummer = i
                                Exit For

                            End If

                        Next i

                        btn_KundenkarteSofortverkauf.Text = "Sofortverkauf mit Kundenkarte" & vbCrLf & "(Tisch " & Tischnummer.ToString & ")"

                        Panel_Kundenkarte.Visible = True

                        ' Restarting the counter gives the customer display its full time before
                        ' Timer1_Tick clears it at 10.
                        KundenanzeigeZeit = 0              ' timer auf null setzen
                        KundenanzeigeZeile1 = ""
                        KundenanzeigeZeile2 = ""

                        If KundenInfo.Kredit = True Or KundenInfo.Debit = True Then

                            ' Available amount is balance plus credit limit, e.g. -20 + 100 shows
                            ' 80.
                            KundenanzeigeZeile1 = "Verfuegbar: " & FormatNumber(KundenInfo.Kontostand + KundenInfo.Kredithoehe, 2) & " " & My.Settings.Waehrungskuerzel

                        End If

                        If KundenInfo.PunkteSystemAktiv = True Then

                            KundenanzeigeZeile2 = "Punktestand: " & FormatNumber(KundenInfo.Punktestand, 0)

                        End If

                        ' Both lines stay empty when neither flag is set.
                        KundenAnzeigeAusgabe(KundenanzeigeZeile1, KundenanzeigeZeile2)         ' Punktestand anzeigen mit Betragsanzeige

                    Case Else

                        lbl_status.Text = ""

                End Select

                ' Cleared after every result code, unknown ones included.
                TastaturPuffer.Clear()


            Else

                'nur fingerprint kommt zurück

            End If     'tastur ungleich leer   

        End If        ' manuelles tasturbuch angestossen?

    End Sub


    ''' <summary>
    ''' The three rights checks run in order and the last match wins, so manager rights override
    ''' Sonderberechtigung3: a manager with both sees an enabled "Backoffice". An operator with
    ''' neither sees it disabled.
    ''' </summary>
    Public Sub BenutzerAnmeldenTischUebersicht()
        'User scannt seinen Finger

        Me.SuspendLayout()

        If Bediener(BedienerIndex).ManagerRecht = True Then

            Button_NurEigeneTischeAnzeigen.Text = " alle belegten Tische zeigen"

        Else

            Button_NurEigeneTischeAnzeigen.Text = " belegte Tische von " & Bediener(BedienerIndex).Name

        End If

        If Bediener(BedienerIndex).Sonderberechtigung3 = False And Bediener(BedienerIndex).ManagerRecht = False Then

            Button_Funktionen_Backoffice.Text = " Backoffice"
            Button_Funktionen_Backoffice.Enabled = False

        End If

        If Bediener(BedienerIndex).Sonderberechtigung3 = True Then

            Button_Funktionen_Backoffice.Text = " Assistent"
            Button_Funktionen_Backoffice.Enabled = True     ' 8.9.2023 neu

        End If

        If Bediener(BedienerIndex).ManagerRecht = True Then

            Button_Funktionen_Backoffice.Text = " Backoffice"
            Button_Funktionen_Backoffice.Enabled = True

        End If

        ZeigeFensterTitelMain()

        ButtonsVonPanelStartAnzeigen()

        ' These two are disabled again at logout, so they are usable only while someone is logged
        ' in.
        Button_Berichte.Enabled = True
        Button_Funktionen.Enabled = True

        ' Anzeige der letzten benutzen Tischansicht 24.2.2022

        ZeigeLetztenAktivenTischplan()

        Me.ResumeLayout()

    End Sub


    ''' <summary>
    ''' Replays the click handler of the remembered plan with Nothing for sender and e. Values 0 and
    ''' 1 both show the open-table list; values outside 0 to 6 show nothing.
    ''' </summary>
    Public Sub ZeigeLetztenAktivenTischplan()

        Dim TischplanNummer As Integer
        Dim sender As System.Object = Nothing
        Dim e As System.EventArgs = Nothing

        TischplanNummer = WelcherTischPlanIstAktiv

        Select Case TischplanNummer

            Case 0, 1

                btn_offenetische_Click(sender, e)

            Case 2

                btn_Plan1_Click(sender, e)

            Case 3

                btn_Plan2_Click(sender, e)

            Case 4

                btn_Plan3_Click(sender, e)

            Case 5

                btn_Plan4_Click(sender, e)

            Case 6

                btn_Plan5_Click(sender, e)


        End Select

    End Sub

    ''' <summary>
    ''' List view (plans 0 and 1) hides table buttons 1 to MaxVisibleTischButtons and the manual
    ''' list; other plans only clear their labels. Both then show the background image.
    ''' </summary>
    Public Sub BenutzerAbmeldenTischUebersicht()

        'Benutzer abmelden - letzter fingerscan  fingerprint = 1 --- or nichts
        Me.SuspendLayout()

        ButtonsVonPanelStartAusblenden()
        Select Case WelcherTischPlanIstAktiv

            Case 0, 1

                For i = 1 To MaxVisibleTischButtons  ' Buttons löschen

                    btnArrayTischButtons(i).Visible = False
                    btnArrayTischTextBox(i).Visible = False

                Next i

                Panel_TischlisteManuell.Visible = False

                ShowBackGroundImage()

            Case Else

                'alle labels löschen und Backgroundbild zeigen

                LoescheLabelArray()
                ShowBackGroundImage()

        End Select

        Picture_Fingerprint.Visible = False

        Me.ResumeLayout()

        Button_Berichte.Enabled = False
        Button_Funktionen.Enabled = False

        ZeigeFensterTitelMain()

    End Sub


    ''' <summary>
    ''' The timer is disabled for the whole tick, so the modal ShowDialog below cannot start further
    ''' ticks inside this one.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Uhrzeit.Tick

        Timer_Uhrzeit.Enabled = False

        lbl_datum.Text = DateTime.Now.ToString("dddd, dd. MMMM yyyy") & " | " & DateTime.Now.ToString("HH:mm:ss")

        ' While the booking form is visible the counter is held at 1, so the display is cleared
        ' only ten ticks after the form closes or after a reset to 0.
        KundenanzeigeZeit = KundenanzeigeZeit + 1

        If frm_buchen.Visible = True Then

            KundenanzeigeZeit = 1

        End If

        If KundenanzeigeZeit = 10 Then

            ' Kundenanzeige löschen und evtl. Fiskalmodul markieren falls aktiv

            KundenanzeigeZeit = 0
            ' "#" is passed on both lines to blank the customer display.
            KundenAnzeigeAusgabe("#", "#")

            If My.Settings.EFSTA_active = True Then

                PictureBox_Fiskalmodul.Visible = True

            Else

                PictureBox_Fiskalmodul.Visible = False

            End If

        End If

        BatterieStandAusleseZeit += 1
        ' The check runs on the 31st tick after each reset, since the test is "> 30".
        If BatterieStandAusleseZeit > 30 Then
            ' alle 30 secunden

            ' check here if Sms - Report time is between now - 4 minutes and now
            If My.Settings.SMSBerichtUhrzeit <> "00:00:00" And SMSSchonEinmalGesendet = False Then
                ' The setting's first six characters plus "00" (e.g. "18:30:00") are compared with
                ' now and the four previous minutes. A five-minute window catches the time even
                ' though this check runs only every 31 ticks: at 18:33 the -3 minute term matches.
                ' "00:00:00" switches the report off.
                If Strings.Left(My.Settings.SMSBerichtUhrzeit, 6) + "00" = Now.ToString("HH:mm" & ":00") Or
                    Strings.Left(My.Settings.SMSBerichtUhrzeit, 6) + "00" = Now.AddMinutes(-1).ToString("HH:mm" & ":00") Or
                         Strings.Left(My.Settings.SMSBerichtUhrzeit, 6) + "00" = Now.AddMinutes(-2).ToString("HH:mm" & ":00") Or
                         Strings.Left(My.Settings.SMSBerichtUhrzeit, 6) + "00" = Now.AddMinutes(-3).ToString("HH:mm" & ":00") Or
                         Strings.Left(My.Settings.SMSBerichtUhrzeit, 6) + "00" = Now.AddMinutes(-4).ToString("HH:mm" & ":00") Then

                    ' heute wurde noch kein sms generiert aber es ist die richtige Uhrzeit

                    SendeSMSBericht = True
                    ' Marked as sent before the dialog opens; nothing here resets it, so the
                    ' report fires at most once while the flag stays set.
                    SMSSchonEinmalGesendet = True
                    ' SendeSMSBericht is true only while this modal dialog is open.
                    FRM_BetriebsUebersicht.ShowDialog()
                    SendeSMSBericht = False

                End If
            End If

            '11.9.2020 Autom. Tagesende check, wenn Zeit = Tagesende Zeit dann Programm beenden
            BatterieStandAusleseZeit = 0

            ' Exact "HH:mm" match. The program closes only if neither the booking nor the
            ' back-office form is open; otherwise a later check within the same minute can still
            ' close it.
            If My.Settings.TagesEnde = DateAndTime.Now.ToString("HH:mm") Then
                'Tagesenden überprüfen, wenn soll und ist gleichzeitig dann beenden

                If frm_buchen.Visible = False And frm_backoffice.Visible = False Then

                    ErrorLog("zum definierten Tagesende autom. beendet", False)
                    Me.Close()

                End If

            End If


        End If

        ' Re-enabled last, after any dialog or close above has finished.
        Timer_Uhrzeit.Enabled = True

    End Sub


    ''' <summary>
    ''' One character per digit is shown as "x" so the entered code stays hidden; focus returns to
    ''' btn_focus after each press.
    ''' </summary>
    Private Sub btn_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_2.Click

        TastaturPuffer.Append("2"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub

    ''' <summary>
    ''' Same pattern as btn_2: append the digit, refocus, redraw the mask.
    ''' </summary>
    Private Sub btn_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3.Click

        TastaturPuffer.Append("3"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub

    Private Sub btn_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_4.Click

        TastaturPuffer.Append("4"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub

    Private Sub btn_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_5.Click

        TastaturPuffer.Append("5"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub

    Private Sub btn_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_6.Click

        TastaturPuffer.Append("6"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub

    Private Sub btn_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_7.Click

        TastaturPuffer.Append("7"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub

    Private Sub btn_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_8.Click

        TastaturPuffer.Append("8"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub

    Private Sub btn_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_9.Click

        TastaturPuffer.Append("9"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub

    Private Sub btn_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_0.Click

        TastaturPuffer.Append("0"c)
        btn_focus.Focus()
        lbl_status.Text = New String("x"c, TastaturPuffer.Length)

    End Sub


End Class
