' Handles every click on the 18 touchscreen keys: the pressed key's Tag and the current key page
' select one configured key entry, and its Funktionsart decides the action. Type 0 books an
' article, or shows its details, 1 switches the key page, 2 runs a named function such as moving,
' splitting or closing the table, and 3 settles the table or prints an info receipt. All of this
' works through state the form shares with its other methods: the article list, the table's
' booking list, the seat flags, the current price level and the navigation history. The server
' sees the bookings through SendTable, which runs before the form closes on "Fertig", before
' moving a table, and before payment or printing when the call comes from the split function.
' Every path of type 3 leaves the method directly, so the reset of EinmalNichtNachUnterTischFragen
' at the end runs only for the other key types.
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ' Ereignisgesteuertes Verhalten des Touchscreens
    Private Sub TouchscreenTaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btn10.Click, btn11.Click, _
        btn12.Click, btn13.Click, btn14.Click, btn15.Click, btn16.Click, btn17.Click, btn18.Click
        ' While barcode entry is open, the keys do nothing except return focus to the barcode
        ' field, so a stray touch cannot book anything.
        If Panel_Barcode.Visible = True Then
            textbox_Barcode.Focus()
            Exit Sub
        End If
        ' Any key press collapses the menu panel first.
        Panel_menue.Height = 0
        Dim Nr As Integer
        ' Stays 0 unless a payment type with variable percentages asks for a value further down.
        Dim prozente As Double = 0        ' In der neuen Version, 1.62, kann auch prozentual abgerechnet werden
        Dim sonderzielebebene As Integer
        ' Stays empty unless a room payment type gets a room from the room selection dialog.
        Dim partnumber As String = ""        'Partnumber setzen, wenn eine ZimmerNummer abgerechnet wird
        sonderzielebebene = 0
        ' The key entries are stored 18 per page, so the entry index is the Tag plus 18 for each
        ' earlier page. Example: Tag 5 on page 3 gives 5 + 2 * 18 = 41.
        Nr = CInt(CType(sender, Control).Tag) + ((AktuellePDAEbene - 1) * 18)
        ' A key with no caption is unassigned and is ignored.
        If PDAFlexXTasten(Nr).Tastenbeschriftung = "" Then
            Exit Sub
        End If
        ' A payment key is refused while any of the first 200 booking entries still has a quantity
        ' not yet sent, meaning Menge differs from MengeSchonGebucht. Calls from the split
        ' function skip this check.
        If PDAFlexXTasten(Nr).Funktionsart = 3 And KommtVonSplittFunktion <> "SPLITT" Then
            Dim i As Integer
            For i = 1 To 200
                If TischArtikelListe(i).Menge - TischArtikelListe(i).MengeSchonGebucht <> 0 Then
                    'Item exists but isn't waiting-to-be-printed
                    MsgBox("Bitte die Artikel zu erst mit 'Fertig' verbuchen!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Artikel noch nicht gebucht!")
                    Exit Sub
                End If
            Next
        End If
        Select Case PDAFlexXTasten(Nr).Funktionsart
            Case 0
                ' The counter goes up on every article key press, even outside demo mode. In demo
                ' mode the 12th and 28th presses clear that key's article number, so the check
                ' below leaves the method. Resetting at 28 repeats the cycle.
                DemoTastenZaehler += 1
                If (DemoTastenZaehler = 12 Or DemoTastenZaehler = 28) And Demomodus Then
                    MessageBox.Show("In der Demoversion werden willkürlich Artikeltasten deaktiviert. Dies ist zufällig eine davon!", "Demoversion", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    'Artikeltaste deaktivieren...
                    PDAFlexXTasten(Nr).Artikelnummer = ""
                    PDAFlexXTasten(Nr).Tastenbeschriftung = "DEMO deaktiviert"
                    PDAFlexXTasten(Nr).Farbe = Color.DarkGray
                    CType(sender, Control).BackColor = Color.DarkGray
                    CType(sender, Control).Text = "DEMO deaktiviert"
                    If DemoTastenZaehler = 28 Then DemoTastenZaehler = 0
                End If
                ' Covers keys cleared by the demo mode and keys with a caption but no article.
                If PDAFlexXTasten(Nr).Artikelnummer = "" Then Exit Sub
                ' The flag is set by the "Artikelinfo" function. The next article key then shows
                ' that article's details instead of booking it, and the flag is cleared so later
                ' presses book as usual.
                If ZeigeAlsNaechstesArtikelInformation Then
                    'Artikelinfo anzeigen:
                    Dim Artikelinfo As String
                    Dim i As Integer
                    Dim alcode As String
                    alcode = PDAFlexXTasten(Nr).Artikelnummer
                    Dim k As Integer = 0
                    ' Finds the first article with the key's number. If none matches, k stays 0
                    ' and the texts of entry 0 are shown.
                    For i = 1 To MaxArtikelAnzahlLoaded
                        If Artikelliste(i).Artikelnummer = alcode Then
                            k = i
                            Exit For
                        End If
                    Next
                    Artikelinfo = Artikelliste(k).Artikelbezeichnung & vbCrLf & vbCrLf
                    Artikelinfo = Artikelinfo & "Allergene/Inhaltsstoffe:" & vbCrLf & Artikelliste(k).AllergeneInfo & vbCrLf & vbCrLf
                    Artikelinfo = Artikelinfo & "Zusatzinfo:" & vbCrLf & Artikelliste(k).Zusatztext
                    MsgBox(Artikelinfo, MsgBoxStyle.OkOnly, "Artikelinformation")
                    ZeigeTitel("")
                    ZeigeAlsNaechstesArtikelInformation = False
                    Exit Sub
                End If
                ' Only the first article with a matching number is booked. If none matches,
                ' nothing is booked and sonderzielebebene stays 0.
                For i = 1 To MaxArtikelAnzahlLoaded
                    If Artikelliste(i).Artikelnummer = PDAFlexXTasten(Nr).Artikelnummer Then
                        AktuelleArtikelnummer = Artikelliste(i).Artikelnummer
                        AktuelleArtikelbezeichnung = Artikelliste(i).Artikelbezeichnung
                        ' Stock is read before booking. Zero or less shows "(aus)"; an error is shown and the key is left as it is.
                        If Artikelliste(i).LagerstandAufTaste Then
                            Dim lagerstand As String = GetLagerStand(PDAFlexXTasten(Nr).Artikelnummer)
                            If Not IsNumeric(lagerstand) Then
                                MsgBox(lagerstand)
                            ElseIf CDbl(lagerstand) <= 0 Then
                                CType(sender, Control).Text = PDAFlexXTasten(Nr).Tastenbeschriftung & " (aus)"
                            Else
                                CType(sender, Control).Text = PDAFlexXTasten(Nr).Tastenbeschriftung & " (noch " & lagerstand.ToString & ")"
                            End If
                        End If
                        'Hat der Artikel einen Folgeartikel?
                        If Artikelliste(i).Modifikator Then
                            'Einstufiger Modifikator oder Folgeartikel
                            If PDAFlexXTasten(Nr).Menge = 0 Then PDAFlexXTasten(Nr).Menge = 1
                            BucheFolgeArtikel(AktuelleArtikelnummer, PDAFlexXTasten(Nr).Menge, AktiveBuchungsID, "", i)
                            ' The title shows the booking entry that the follow-up article was
                            ' attached to, followed by the article name.
                            lbl_Titel.Text = TischArtikelListe(AktiveBuchungsID).Bezeichnung & " - " & AktuelleArtikelbezeichnung
                            AktualisiereBuchungsListBox()
                            ' Keeps the article index for the follow-up suggestion after the loop.
                            sonderzielebebene = i
                        Else
                            ' Books the key's quantity as it stands, without the change from 0 to
                            ' 1 that the modifier branch makes.
                            Bucheartikel(i, PDAFlexXTasten(Nr).Menge, -1)
                            AktualisiereBuchungsListBox()
                            sonderzielebebene = i
                        End If
                        ' A target page of 0 keeps the current key page.
                        If PDAFlexXTasten(Nr).Zielebene = 0 Then Exit For
                        ZeigeTouchScreenTasten(PDAFlexXTasten(Nr).Zielebene)
                        Exit For
                    End If
                Next
                'Wenn es einen Folgeartikel zum gerade Verbuchten gibt, den vorschlagen:
                If sonderzielebebene <> 0 And Artikelliste(sonderzielebebene).FolgeartikelOpt <> "" And Artikelliste(sonderzielebebene).NurFolgeArtikel = False Then
                    ZeigeFolgeArtikel(AktiveBuchungsID, sonderzielebebene)
                End If
            Case 1
                ' With alternative navigation, each page change is pushed onto NavigationsSeiten.
                ' Without it, only the current entry is checked.
                If ProgrammSettings.AlternativeNavigation = True Then
                    NavigationsTiefe += 1
                    NavigationsSeiten(NavigationsTiefe) = PDAFlexXTasten(Nr).Zielebene
                End If
                ' Reaching page 1 clears the history. It becomes a fresh array with entries 0 to
                ' 500, with page 1 at depth 0.
                If NavigationsSeiten(NavigationsTiefe) = 1 Then
                    'Zurück auf die Startseite gesprungen
                    ReDim NavigationsSeiten(500)
                    NavigationsSeiten(0) = 1
                    NavigationsTiefe = 0
                End If
                'Zeileseite wechseln
                ZeigeTouchScreenTasten(PDAFlexXTasten(Nr).Zielebene)
            Case 2
                Select Case PDAFlexXTasten(Nr).Funktionsunterart
                    Case "Tisch umsetzen"
                        ' The source table is taken before any server call, because the table
                        ' number is used again later.
                        Dim quelltisch As Integer = Tischnummer
                        Dim zieltisch As String
                        Dim ztisch As Integer
                        Dim SendTableError As String
                        zieltisch = InputBox("Bitte Zieltischnummer eingeben:", "Zieltisch:")
                        ' Together these checks let only positive whole numbers reach CInt.
                        ' Example: "7" passes, while "12.5", "-3", "0" and an empty entry jump to
                        ' the "ungültig" message.
                        If IsNumeric(zieltisch) = False Then GoTo keinezahl
                        If zieltisch = "" Then GoTo keinezahl
                        If zieltisch = "0" Then GoTo keinezahl
                        If InStr(zieltisch, "-") <> 0 Then GoTo keinezahl
                        If InStr(zieltisch, "/") <> 0 Then GoTo keinezahl
                        If InStr(zieltisch, "-") <> 0 Then GoTo keinezahl
                        If InStr(zieltisch, ".") <> 0 Then GoTo keinezahl
                        If InStr(zieltisch, ",") <> 0 Then GoTo keinezahl
                        ztisch = CInt(zieltisch)
                        Panel_menue.Height = 0
                        Me.Refresh()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        ' The current table is sent first, and a non-empty result counts as
                        ' failure. In that case the form stays open with the wait cursor reset.
                        SendTableError = SendTable(Tischnummer)
                        If SendTableError <> "" Then
                            MsgBox(GlobalCommError)
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                        ' All tables are reloaded so the occupancy check below sees the server's
                        ' state. If the reload fails, the form closes.
                        SendTableError = LadeAlleTischeTCP()
                        If SendTableError <> "" Then
                            MsgBox(GlobalCommError)
                            Cursor.Current = Cursors.Default
                            Me.Close()
                            Exit Sub
                        End If
                        ' The bounds check comes before Tischliste is indexed with the target
                        ' number.
                        If ztisch > MaxTischAnzahlLoaded Then
                            MsgBox("Zieltischnummer übersteigt maximal konfigurierte Tischnummer!", MsgBoxStyle.Critical, "Nicht möglich!")
                            Me.Close()
                            Exit Sub
                        End If
                        ' Moving onto the same table or onto an occupied one is refused, and the
                        ' form closes.
                        If ztisch = quelltisch Or Tischliste(ztisch).belegt = True Then
                            MsgBox("Zieltischnummer bereits belegt oder gleich Quelltischnummer!", MsgBoxStyle.Critical, "Nicht möglich!")
                            Me.Close()
                            Exit Sub
                        End If
                        SendTableError = TischUmsetzen(quelltisch, ztisch)
                        ' A non-empty return value or a server error message counts as failure.
                        ' Either way the form still closes below with WarImUmsetzen set.
                        If SendTableError <> "" Or Empfangsdaten.Fehlermeldung <> "" Then
                            MsgBox(Trim(GlobalCommError & vbCrLf & Empfangsdaten.Fehlermeldung), MsgBoxStyle.Critical, "Achtung!")
                            Cursor.Current = Cursors.Default
                        End If
                        WarImUmsetzen = True
                        Me.Close()
                        ' Jumps past the "ungültig" block, which belongs only to the checks above,
                        ' straight to the reset at the end of the method.
                        GoTo againing
keinezahl:
                        MsgBox("Zieltischnummer ungültig!", MsgBoxStyle.Critical, "ungültig")
                        Exit Sub
                    Case "Barcodescanner"
                        StarteBarCodeEingabe()
                    Case "Allergiker Artikelsuche"
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        Panel_Allergiker.Left = 0
                        Panel_Allergiker.Top = 0
                        ComboBox_Allergiker1.Items.Clear()
                        ComboBox_Allergiker2.Items.Clear()
                        ComboBox_Allergiker1.Items.Add("--")
                        ComboBox_Allergiker2.Items.Add("--")
                        Dim i As Integer
                        ' Fills both filter lists with allergens 1 to 20, skipping empty entries
                        ' and "keine". "--" is added first and preselected in both lists.
                        For i = 1 To 20
                            If Allergene(i) <> "" And Allergene(i) <> "keine" Then
                                ComboBox_Allergiker1.Items.Add(Allergene(i))
                                ComboBox_Allergiker2.Items.Add(Allergene(i))
                            End If
                        Next
                        ComboBox_Allergiker1.Text = "--"
                        ComboBox_Allergiker2.Text = "--"

                        ZeigeAllergikerArtikel()
                        Panel_Allergiker.Visible = True
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Case "Sitzplätze zusammenführen"
                        Dim i As Integer
                        ' Clears the seat assignment of booking entries 1 to 1000 and resets the
                        ' selected seat to 0, so the whole table is shown as one again.
                        For i = 1 To 1000
                            TischArtikelListe(i).Untertisch = 0
                            Tischteilungsflag = 0
                        Next
                        AktualisiereBuchungsListBox()
                    ' These four captions all do the same thing: send the table and close. If
                    ' sending fails, the form stays open so nothing is lost.
                    Case "Fertig", "Artikel verbuchen", "Nächste Buchung", "Tischwechsel"

                        '#############################################################
                        '###                         FERTIG                        ###
                        '#############################################################

                        Dim SendTableError As String
                        Panel_menue.Height = 0
                        Me.Refresh()

                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        SendTableError = SendTable(Tischnummer)

                        If SendTableError <> "" Then
                            MsgBox(GlobalCommError)
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If

                        Me.Close()

                        '#############################################################
                        '###                         FERTIG                        ###
                        '#############################################################
                    Case "Abbrechen"
                        Dim SendTableError As String
                        Panel_menue.Height = 0
                        Me.Refresh()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        ' The form closes only when SperreTisch returns an empty string. Otherwise
                        ' the error is shown and the form stays open.
                        SendTableError = SperreTisch(Tischnummer, "0")
                        If SendTableError <> "" Then
                            MsgBox(GlobalCommError)
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                        Me.Close()
                    Case "Tisch Splitten"
                        Dim i As Integer

                        ' Splitting needs every booking to be sent already. This is the same check
                        ' as for payment keys, repeated here because this function key is not a
                        ' payment key.
                        For i = 1 To 200
                            If TischArtikelListe(i).Menge - TischArtikelListe(i).MengeSchonGebucht <> 0 Then
                                'Item exists but isn't waiting-to-be-printed
                                MsgBox("Bitte die Artikel zu erst mit 'Fertig' verbuchen!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Artikel noch nicht gebucht!")
                                Exit Sub
                            End If
                        Next

                        Dim artikelda As Boolean = False
                        ' The split dialog opens only if one of booking entries 1 to 10 has a
                        ' non-zero quantity. Otherwise the key does nothing.
                        For i = 1 To 10
                            If TischArtikelListe(i).Menge <> 0 Then
                                artikelda = True
                                Exit For
                            End If
                        Next
                        If artikelda Then
                            ShowTischSplitt()
                        End If
                    Case "Ferndisplay Abruf"
                        ShowFerndisplayAbruf()
                    Case "Artikelinfo"
                        ' Does nothing by itself. The next article key press reads this flag and
                        ' shows information instead of booking.
                        ZeigeAlsNaechstesArtikelInformation = True


                    Case "FleXX Taste"
                        ' Switches from list view back to the key grid, starting at page 1.
                        Listenansicht = False
                        ListBox_Buchung.Visible = False
                        Panel_Touchtasten.Visible = True
                        ZeigeTouchScreenTasten(1)
                        Panel_menue.Height = 0
                    Case "Stornieren"
                        ' Reuses the handler of the existing button and passes the same sender and
                        ' event arguments.
                        btn_Storno_Click(sender, e)
                    Case "Modifikation"
                        btn_modifikation_Click(sender, e)

                    Case "Zimmerinfo"
                        Dim roomtext As String
                        roomtext = GetRooms()
                        ' Only the result "1" from GetRooms opens the room selection. Any other
                        ' result shows the message.
                        If roomtext = "1" Then
                            ZimmerNummerEingabe = ""
                            frm_ZimmerAuswahl.ShowDialog()
                        Else
                            MsgBox("Sie haben keine Hotelsoftware mit TorleVia FlexX verbunden!")
                        End If

                    Case "Gerätestatus"
                        'neu in V1.11
                        Dim myString As String = ""

                        ' Builds a status text from the connection settings, the user, the table
                        ' and the active price level.
                        myString = myString & "Device ID: " & ProgrammSettings.GeraeteID & vbCrLf
                        myString = myString & "Server: " & ProgrammSettings.Serveradresse & vbCrLf
                        myString = myString & "TCP Port: " & ProgrammSettings.Portnummer.ToString & vbCrLf
                        myString = myString & "Benutzer: " & PDABediener.Name & vbCrLf
                        myString = myString & "Tisch: " & Tischnummer.ToString & " " & Tischliste(Tischnummer).Name & vbCrLf
                        myString = myString & "Preisebene: " & Preisebenen(AktuellePreisebene).Bezeichnung & vbCrLf
                        ' A happy-hour level of 0 means no happy hour is active. Otherwise its
                        ' price level name is shown.
                        If HappyHourPreisEbene = 0 Then
                            myString = myString & "Happy-Hour: nein" & vbCrLf
                        Else
                            myString = myString & "Happy-Hour: ja (" & Preisebenen(HappyHourPreisEbene).Bezeichnung & ")" & vbCrLf
                        End If
                        MessageBox.Show(myString, "Gerätestatus", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)


                    Case "Bildschirmtastatur"
                        InputPanel1.Enabled = True
                    Case "Artikelsuche"
                        btn_Artikelliste_Click(sender, e)
                    Case "1 Artikel Plus"
                        ' Books the last chosen article again with this key's quantity. It does
                        ' nothing while no article has been chosen.
                        If AktuelleArtikelnummer <> "" Then
                            Dim i As Integer
                            For i = 1 To MaxArtikelAnzahlLoaded
                                If Artikelliste(i).Artikelnummer = AktuelleArtikelnummer Then
                                    Bucheartikel(i, PDAFlexXTasten(Nr).Menge, -1)
                                    AktualisiereBuchungsListBox()
                                    Exit For
                                End If
                            Next
                        End If
                    Case "Sitzplatz"
                        ZeigeSitzPlatzAuswahl(False)
                    Case "Normalpreis"
                        ' Price level 0 is the normal price.
                        AktuellePreisebene = 0
                        ZeigeTitel("Normalpreis")
                    Case "Preis ändern"
                        'wenn ein Artikel gewählt ist
                        If AktiveBuchungsID <> 0 Then
                            ZeigePreisAenderung()
                        Else
                            MsgBox("Kein Artikel für Preisänderung gewählt")
                        End If
                    Case Else
                        ' Any other caption starting with "P" selects a price level: characters 2
                        ' to 4 convert to its number. Example: "P003" selects level 3, but only if
                        ' the user is permitted to use it.
                        If Strings.Left(PDAFlexXTasten(Nr).Funktionsunterart, 1) = "P" Then
                            Dim pebene As Integer = Mid(PDAFlexXTasten(Nr).Funktionsunterart, 2, 3)
                            Dim berechtigung As Boolean = PreisebenenBerechtigt(pebene)
                            If berechtigung = False Then
                                MsgBox("Sie haben keine Berechtigung diese Preisebene aufzurufen!")
                            Else
                                AktuellePreisebene = pebene
                                ZeigeTitel(Preisebenen(AktuellePreisebene).Bezeichnung)
                            End If
                        End If
                End Select


            Case 3
                '***************************************************************************
                '** Tischabrechnungsbutton wurde gedrückt                                 **
                '***************************************************************************
                Dim zahlart As String
                Dim zauf As Integer
                Dim Gewaehlt As Integer
                Dim SendTableError As String

                ' The info receipt only prints and closes. It does not settle the table.
                If PDAFlexXTasten(Nr).Funktionsunterart = "Z001 Infobeleg" Then
                    'hat nichts mit einer Tischabrechnung zu tun, also nur ausdrucken und wech
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                    Dim snw As Integer
                    Dim snm As Object
                    snw = Tischteilungsflag
                    If GibtUntertische And EinmalNichtNachUnterTischFragen = 0 And Not AlleUnterTischeZeigen Then
                        ' wann soll gefragt werden?
                        ' nur wenn GibtUntertische = True
                        ' und EinmalNichtNachUnterTischFragen = 0  (also standard)
                        ' und	 AlleUnterTischeZeigen = False   (also nur ein PLatz und nicht alle)
                        snm = MessageBox.Show("Soll nur für den gewählten Platz " & Tischteilungsflag.ToString & " ein Infobeleg gedruckt werden?" & vbCrLf & vbCrLf _
                                                & "Platzsumme: " & GlobalUnterTischGesamtSumme.ToString & " (Yes)" & vbCrLf _
                                                & "Gesamtsumme: " & GlobalGesamtSumme.ToString & " (No)", _
                                                "Infobeleg für ?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        ' The dialog result's name is compared. "No" passes -1 instead of the seat
                        ' number, so the total of the whole table is shown in the question.
                        If snm.ToString = "No" Then
                            snw = -1
                        End If
                    Else
                        ' Skipping the question is a one-time exception, so the flag goes back to
                        ' 0. The selected seat is used.
                        EinmalNichtNachUnterTischFragen = 0
                        snw = Tischteilungsflag
                    End If

                    ' After a split, the split state is sent first so the printout matches it.
                    If KommtVonSplittFunktion = "SPLITT" Then
                        'Tischsplitt-Info an den Server senden
                        SendTableError = SendTable(Tischnummer)
                        If SendTableError <> "" Then
                            MsgBox("Sendtable: " & GlobalCommError & vbCrLf & SendTableError)
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                    End If

                    SendTableError = Infobelegdruck(Tischnummer, "True", snw)

                    If SendTableError <> "" Then
                        MsgBox("Infobelegdruck: " & GlobalCommError & vbCrLf & SendTableError)
                    End If
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Me.Close()
                    Exit Sub
                End If

                ' Characters 2 to 4 of the caption give the payment type, and everything after the
                ' fifth character gives its label. Example: "Z003 Bar" gives "003", so zauf is 3
                ' and the label is "Bar".
                zahlart = Mid(PDAFlexXTasten(Nr).Funktionsunterart, 2, 3)
                Dim Beschriftung As String = Strings.Right(PDAFlexXTasten(Nr).Funktionsunterart, PDAFlexXTasten(Nr).Funktionsunterart.Length - 5)
                zauf = CInt(zahlart)

                'NEU: Wenn der Patron mehrere Plätze hat, dann fragen ob der bar bezahlen soll, dass der Platz X verabschiedet wird, und wer noch bleibt zahlt nicht

                Gewaehlt = Tischteilungsflag
                'Nur der eine untertisch
                If GibtUntertische = True Then
                    Dim tnm As Object
                    ' With seats, the user picks either the selected seat, where Gewaehlt keeps
                    ' the seat number, or the whole table, where "No" sets it to -1. Unlike the
                    ' info receipt, this question is always asked.
                    tnm = MessageBox.Show("Soll nur der gewählte Platz " & Tischteilungsflag.ToString & " abgerechnet werden?" & vbCrLf & vbCrLf _
                                            & "Platzsumme: " & GlobalUnterTischGesamtSumme.ToString & " (Yes)" & vbCrLf _
                                            & "Gesamtsumme: " & GlobalGesamtSumme.ToString & " (No)", _
                                            Beschriftung & " für?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If tnm.ToString = "No" Then
                        Gewaehlt = -1
                    End If
                End If

                'Zahlungsspezifische abfragen...
                If Zahlungsarten(zauf).aufZimmer Then
                    ' Room payment needs a chosen room. If GetRooms does not return "1", no room
                    ' is asked for and partnumber stays empty.
                    Dim roomtext As String
                    roomtext = GetRooms()
                    If roomtext = "1" Then
                        ZimmerNummerEingabe = ""
                        frm_ZimmerAuswahl.ShowDialog()
                        If ZimmerNummerEingabe = "" Then
                            MsgBox("Ohne Zimmerauswahl ist keine Abrechnung auf diese Zahlungsart möglich. Tisch wird nur gespeichert, jedoch nicht abgeschlossen!")
                            roomtext = SperreTisch(Tischnummer, "False")      'Tisch nur speichern, NICHT abschliessen und Drucken!
                            If roomtext <> "" Then MsgBox(roomtext)
                            Cursor.Current = Cursors.Default
                            Me.Close()
                            Exit Sub
                        Else
                            partnumber = ZimmerNummerEingabe
                        End If
                    End If
                End If

                If Zahlungsarten(zauf).variableProzente Then
                    'Prozentabrechnung
                    NummernEingabe_Titel = "Prozente"
                    NummernEingabe_AbbruchButton = "keine"
                    NummernEingabe_OKButton = "Prozentabzug verbuchen"
                    frm_Nummerneingabe.ShowDialog()
                    If IsNumeric(NummernEingabe_RueckgabeString) Then
                        prozente = CDbl(NummernEingabe_RueckgabeString)
                        ' Values from 0 to 100 inclusive are accepted. Like an empty or
                        ' non-numeric entry, an out-of-range value only saves the table.
                        If prozente < 0 Or prozente > 100 Then
                            prozente = 0
                            MsgBox("Prozentabzüge nur über 0% und bis 100% möglich. Tisch wird nur gespeichert, jedoch nicht abgerechnet!")
                            Dim roomtext As String = SperreTisch(Tischnummer, "False")      'Tisch nur speichern, NICHT abschliessen und Drucken!
                            If roomtext <> "" Then MsgBox(roomtext)
                            Cursor.Current = Cursors.Default
                            Me.Close()
                            Exit Sub
                        End If
                    Else
                        prozente = 0
                        MsgBox("Ohne Prozenteingabe keine Abrechnung auf diese Zahlungsart möglich. Tisch wird nur gespeichert, jedoch nicht abgerechnet!")
                        Dim roomtext As String
                        roomtext = SperreTisch(Tischnummer, "False")      'Tisch nur speichern, NICHT abschliessen und Drucken!
                        If roomtext <> "" Then MsgBox(roomtext)
                        Cursor.Current = Cursors.Default
                        Me.Close()
                        Exit Sub
                    End If
                End If

                ' Passed to Tischabrechnung unchanged as an empty string.
                Dim tgp As String = ""
                ' Customer card payment is refused before anything is sent. The form stays open
                ' and the table is left as it is.
                If Zahlungsarten(zauf).Zahlungsterminal = "Kundenkarte" Then
                    MessageBox.Show("Kundenkartenzahlung ist nur auf der Kasse möglich!", "Kundenkarte", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                Else

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                    ' As with the info receipt, the split state must reach the server before the
                    ' payment is booked.
                    If KommtVonSplittFunktion = "SPLITT" Then
                        'Tischsplitt-Info an den Server senden
                        SendTableError = SendTable(Tischnummer)
                        If SendTableError <> "" Then
                            MsgBox("Sendtable: " & GlobalCommError & vbCrLf & SendTableError)
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                    End If

                    ' Settles with the payment type string, the seat or -1, the room number and
                    ' the percentage. The form closes even if an error is reported, and the total
                    ' is reset to 0 either way.
                    SendTableError = Tischabrechnung(Tischnummer, zahlart, Gewaehlt, tgp, partnumber, prozente)
                    If SendTableError <> "" Then MsgBox(GlobalCommError & vbCrLf & SendTableError)
                    GlobalGesamtSumme = 0
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                    Me.Close()
                End If
                ' A flag of -1 records the table number as the point to return to after the split.
                ' The Kundenkarte path and the early exits never reach this point.
                If EinmalNichtNachUnterTischFragen = -1 Then
                    TischSplittWiedereinstieg = Tischnummer
                End If
                Exit Sub

        End Select
againing:
        ' Reached by every key type except 3, and after a table move. It ends any one-time skip of
        ' the seat question.
        EinmalNichtNachUnterTischFragen = 0
    End Sub

End Class
