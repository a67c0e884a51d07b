' Handles the main window's graphic table plan, quick-login buttons and top function menu.
' Neuerlabel puts a status label on each table, and a click on a label goes to
' VerarbeiteKlickAufTischAmGrafischenTischplan, which picks its action from the pending mode in
' WarteAufTischKlick. The menu buttons set that mode beforehand (1 info receipt, 4 move table), so
' a menu press followed by a table click forms one operation. Tischnummer, BedienerIndex,
' Tischliste and the label array with its LabelAufTischGrafikIndex cursor are shared form state
' read and written across these handlers. Option Compare Text makes string comparisons in this
' file case-insensitive.
Option Compare Text
Imports System.Net.WebRequestMethods
Imports System.Printing
Imports Newtonsoft.Json
Partial Public Class frm_hauptform
    Inherits Form

#Region "Handler"

#Region "Grafischer Tischplan"

    ''' <summary>
    ''' Builds one label over a table element, stores it in the next free slot of
    ''' TableNumberLabelArray and then advances LabelAufTischGrafikIndex, so successive calls fill
    ''' consecutive slots; the array must be large enough for the current index.
    ''' </summary>
    Public Sub Neuerlabel(TeLight As TischplanElementeStructure)

        TableNumberLabelArray(LabelAufTischGrafikIndex) = New Label
        With TableNumberLabelArray(LabelAufTischGrafikIndex)
            .Left = TeLight.links
            ' Places the 16-pixel label inside the bottom edge of the table rectangle, e.g. oben
            ' 100 and hoehe 60 give Top 144, ending exactly at 160.
            .Top = TeLight.oben + TeLight.hoehe - 16
            .Width = TeLight.breite
            .Height = 16
            .TextAlign = ContentAlignment.MiddleCenter
            ' The table number is carried in Name so that TableLable_MouseClick can convert it
            ' back to an Integer.
            .Name = TeLight.Tischnummer
            .Visible = True
            .AutoSize = False
            Dim f As FontStyle
            f = FontStyle.Regular
            .Font = New Font("Verdana", 10, f)
            .BorderStyle = BorderStyle.FixedSingle
            ' Text precedence: a locked table shows who locked it on red; otherwise the sum shows,
            ' replaced by "geteilt" for a multi-table, and both are replaced by the inactivity
            ' minutes when that check fires.
            If Tischliste(TeLight.Tischnummer).Gesperrt Then
                .Text = Tischliste(TeLight.Tischnummer).GesperrtDurch
                .ForeColor = Color.White
                .BackColor = Color.Red
            Else
                .Text = FormatNumber(Tischliste(TeLight.Tischnummer).Summe, 2)
                .ForeColor = Color.Black
                .BackColor = Color.White
                If Tischliste(TeLight.Tischnummer).MultiTisch Then .Text = "geteilt"
                ' The inactivity check runs only for a setting strictly between 0 and 9999, so 0
                ' or 9999 and above switch it off.
                If My.Settings.TischInaktivitaetsZeit > 0 And My.Settings.TischInaktivitaetsZeit < 9999 Then
                    Dim differenz As Long = 0
                    ' DateDiff counts whole minute boundaries crossed; with a setting of 30 and a
                    ' last change 45 minutes ago the label reads "45 Minuten" on orange-red, while
                    ' exactly 30 minutes is not flagged.
                    differenz = DateDiff(DateInterval.Minute, Tischliste(TeLight.Tischnummer).LetzteAenderung, Date.Now)
                    If CInt(differenz) > My.Settings.TischInaktivitaetsZeit Then
                        .Text = differenz.ToString & " Minuten"
                        .BackColor = Color.OrangeRed
                        .ForeColor = Color.White
                    End If
                End If
            End If

            ' The label is added to the form and brought to the front so it sits above the plan
            ' drawn behind it; every new label gets the same click handler.
            Me.Controls.Add(TableNumberLabelArray(LabelAufTischGrafikIndex))
            AddHandler .MouseClick, AddressOf TableLable_MouseClick
            .BringToFront()
        End With
        LabelAufTischGrafikIndex += 1

    End Sub

    ''' <summary>
    ''' The sender is expected to be a label created by Neuerlabel; its Name is implicitly converted
    ''' to Integer.
    ''' </summary>
    Private Sub TableLable_MouseClick(sender As Object, e As EventArgs)

        Dim lbl As Label = CType(sender, Label)
        Dim sender2 As Integer = lbl.Name

        ' Table numbers below 1 are ignored.
        If sender2 < 1 Then Exit Sub
        VerarbeiteKlickAufTischAmGrafischenTischplan(sender2)

    End Sub

    ''' <summary>
    ''' Dispatches on WarteAufTischKlick: 0 opens the table for booking, 1 prints an info receipt, 2
    ''' and 3 pass their mode number to frm_buchen.Abrechnung. Afterwards the mode and Tischnummer
    ''' are cleared, and with automatic logout on and no table change in progress the operator is
    ''' logged out.
    ''' </summary>
    Public Sub VerarbeiteKlickAufTischAmGrafischenTischplan(ByVal TN As Integer)

        Tischnummer = TN
        Select Case WarteAufTischKlick
            Case 0
                OeffneTischVonBuchungsMaske(Tischnummer, BedienerIndex)
                UntereBefehlsButtonsNormalisieren()
                WarteAufTischKlick = 0
                ' Mode 0 performs its own logout and leaves early, so the shared logout block at
                ' the end, including LoescheLabelArray, does not run on this path.
                If My.Settings.BenutzerAutomatischAbmelden And Not Tischwechsel Then
                    BenutzerAbmeldenTischUebersicht()
                    Tischnummer = 0
                    BedienerIndex = 0
                    WarteAufTischKlick = 0
                    btn_focus.Focus()
                    Exit Sub
                End If
            Case 1
                ' The form is disabled while the action runs, blocking further clicks; every early
                ' exit re-enables it before leaving.
                Me.Enabled = False
                ' A locked table aborts with a message; Tischnummer is cleared but
                ' WarteAufTischKlick keeps its mode.
                If Tischliste(Tischnummer).Gesperrt Then
                    MsgBox("Dieser Tisch ist durch " & Tischliste(Tischnummer).GesperrtDurch & " gesperrt")
                    Tischnummer = 0
                    Me.Enabled = True
                    Exit Sub
                End If
                ' Only an occupied table gets a receipt; DruckDaten receives the current operator
                ' before the print call. An empty table just resets the mode.
                If Tischliste(Tischnummer).belegt Then
                    DruckDaten.Bedienername = Bediener(BedienerIndex).Name
                    DruckDaten.Bedienernummer = BedienerIndex
                    frm_buchen.Infodruck(1, Tischnummer, -1)
                End If
                UntereBefehlsButtonsNormalisieren()
                WarteAufTischKlick = 0

                Me.Enabled = True
            Case 2
                Me.Enabled = False
                If Tischliste(Tischnummer).Gesperrt Then
                    MsgBox("Dieser Tisch ist durch " & Tischliste(Tischnummer).GesperrtDurch & " gesperrt")
                    Tischnummer = 0
                    Me.Enabled = True
                    Exit Sub
                End If
                ' Modes 2 and 3 additionally leave when DarfTischNichtOeffnen returns True,
                ' keeping both the mode and Tischnummer.
                If DarfTischNichtOeffnen(Tischnummer, BedienerIndex) Then
                    btn_focus.Focus()
                    Me.Enabled = True
                    Exit Sub
                End If

                If Tischliste(Tischnummer).belegt Then
                    DruckDaten.Bedienername = Bediener(BedienerIndex).Name
                    DruckDaten.Bedienernummer = BedienerIndex
                    frm_buchen.Abrechnung(2, Tischnummer, -1)
                End If

                UntereBefehlsButtonsNormalisieren()
                WarteAufTischKlick = 0
                ' The plan is refreshed after settlement so the changed sums show.
                ZeigeOffeneTischDatenAmPlan()
                Me.Enabled = True

            Case 3

                Me.Enabled = False
                If Tischliste(Tischnummer).Gesperrt Then
                    MsgBox("Dieser Tisch ist durch " & Tischliste(Tischnummer).GesperrtDurch & " gesperrt")
                    Tischnummer = 0
                    Me.Enabled = True
                    Exit Sub
                End If
                If DarfTischNichtOeffnen(Tischnummer, BedienerIndex) Then
                    btn_focus.Focus()
                    Me.Enabled = True
                    Exit Sub
                End If

                If Tischliste(Tischnummer).belegt Then
                    DruckDaten.Bedienername = Bediener(BedienerIndex).Name
                    DruckDaten.Bedienernummer = BedienerIndex
                    frm_buchen.Abrechnung(3, Tischnummer, -1)
                End If

                UntereBefehlsButtonsNormalisieren()
                WarteAufTischKlick = 0
                ZeigeOffeneTischDatenAmPlan()
                Me.Enabled = True

        End Select
        ' Reached by every case that did not exit early, and also by any other mode value, which
        ' therefore just clears the state.
        WarteAufTischKlick = 0
        Tischnummer = 0

        ' Automatisch Abmelden und gegebenenfalls Labels löschen
        If My.Settings.BenutzerAutomatischAbmelden And Not Tischwechsel Then
            LoescheLabelArray()
            BenutzerAbmeldenTischUebersicht()
            BedienerIndex = 0
            btn_focus.Focus()
        End If

    End Sub

#End Region

#Region "Bediener Schnellanmeldetasten"

    Public Sub ZeigeBedienerSchnellAnmeldeTasten()

        ' Each call returns the operator index at which the next button continues. Example:
        ' operator 1 is a manager and 2 and 5 are eligible, so button 1 gets 2 and returns 3,
        ' button 2 gets 5 and returns 6, and the rest are hidden.
        Dim naechsterBediener As Integer = 1
        naechsterBediener = BefuelleEinzelneBedienertaste(btn_benutzer1, naechsterBediener)
        naechsterBediener = BefuelleEinzelneBedienertaste(btn_benutzer2, naechsterBediener)
        naechsterBediener = BefuelleEinzelneBedienertaste(btn_benutzer3, naechsterBediener)
        naechsterBediener = BefuelleEinzelneBedienertaste(btn_benutzer4, naechsterBediener)
        naechsterBediener = BefuelleEinzelneBedienertaste(btn_benutzer5, naechsterBediener)
        naechsterBediener = BefuelleEinzelneBedienertaste(btn_benutzer6, naechsterBediener)
        naechsterBediener = BefuelleEinzelneBedienertaste(btn_benutzer7, naechsterBediener)
        BefuelleEinzelneBedienertaste(btn_benutzer8, naechsterBediener)

    End Sub

    Public Function BefuelleEinzelneBedienertaste(bt As Button, gefunden As Integer) As Integer

        With bt
            ' Scans from gefunden up to MaxBedienerAnzahlEver inclusive; eligible means not a
            ' manager, not locked and having a non-empty name.
            For i As Integer = gefunden To MaxBedienerAnzahlEver
                If Not Bediener(i).ManagerRecht And Not Bediener(i).gesperrt And Bediener(i).Name <> "" Then
                    .Text = Bediener(i).Name
                    ' The Tag gets the first non-empty of the three login codes, which the click
                    ' handler feeds in as typed input.
                    .Tag = Bediener(i).AnmeldeCode1
                    If CStr(.Tag) = "" Then .Tag = Bediener(i).AnmeldeCode2
                    If CStr(.Tag) = "" Then .Tag = Bediener(i).AnmeldeCode3
                    .Visible = True
                    Return i + 1
                End If
            Next
            ' Nothing eligible is left, so the button is emptied and hidden, and returning Max+1
            ' makes every later button skip its loop and hide as well.
            .Text = ""
            .Tag = ""
            .Visible = False
        End With
        Return MaxBedienerAnzahlEver + 1

    End Function

    ''' <summary>
    ''' One handler serves all eight buttons: it puts the button's stored login code into the
    ''' keyboard buffer and evaluates it, so quick login follows the same path as typing the code.
    ''' </summary>
    Private Sub btn_benutzer1_Click(sender As Object, e As EventArgs) Handles btn_benutzer1.Click, btn_benutzer2.Click, btn_benutzer3.Click, btn_benutzer4.Click, btn_benutzer5.Click, btn_benutzer6.Click, btn_benutzer7.Click, btn_benutzer8.Click

        TastaturPuffer.Clear()
        TastaturPuffer.Append(CType(sender, Control).Tag)
        Tastaturpufferauswerten()

    End Sub

#End Region

#Region "Table change change table + Tables merging"

    Private Sub Panel_bediener_Click(sender As Object, e As EventArgs)

        TischUmsetzenNormalisieren()

    End Sub

    Public Sub TischWirdUmgesetzt(Quelltisch As Integer, Optional Zieltisch As Integer = 0)

        ' Proceeds only when both table numbers are nonzero, so a call relying on the default
        ' target of 0 returns at once.
        If Quelltisch = 0 Or Zieltisch = 0 Then Exit Sub
        GlobalQuelltisch = Quelltisch
        GlobalZieltisch = Zieltisch
        ' The dialog reads the global source and target and sets SitzPlatz, with -1 meaning the
        ' choice was cancelled.
        frm_ZielSitzPlatz.ShowDialog()
        If SitzPlatz = -1 Then Exit Sub
        TischZusammenFuehrenEndgueltig(Quelltisch, -1, Zieltisch, SitzPlatz, False)

    End Sub

#End Region

#Region "Kundenkarte"

    Private Sub btn_KundenkarteSchliessen_Click(sender As Object, e As EventArgs) Handles btn_KundenkarteSchliessen.Click

        ' Each customer-card panel handler clears the logged-in customer number and hides the
        ' panel.
        KundenNummerDerzeitAngemeldet = ""
        Panel_Kundenkarte.Visible = False

    End Sub

    Private Sub btn_GuthabenAuszahlen_Click(sender As Object, e As EventArgs)

        KundenNummerDerzeitAngemeldet = ""
        Panel_Kundenkarte.Visible = False

    End Sub

    Private Sub btn_GuthabenAufladen_Click(sender As Object, e As EventArgs)

        KundenNummerDerzeitAngemeldet = ""
        Panel_Kundenkarte.Visible = False

    End Sub

    Private Sub Panel_Kundenkarte_Click(sender As Object, e As EventArgs) Handles Panel_Kundenkarte.Click

        KundenNummerDerzeitAngemeldet = ""
        Panel_Kundenkarte.Visible = False

    End Sub

    Private Sub btn_KundenkarteSofortverkauf_Click(sender As Object, e As EventArgs) Handles btn_KundenkarteSofortverkauf.Click

        ' Finde einen freien Tisch
        Tischnummer = 0
        ' Searches downward from MaxTischAnzahlEver - 1 to 1, so the highest-numbered free,
        ' unlocked and active table is chosen.
        For i = MaxTischAnzahlEver - 1 To 1 Step -1
            If Not Tischliste(i).belegt And Not Tischliste(i).Gesperrt And Tischliste(i).aktiv Then
                Tischnummer = i
                Exit For
            End If
        Next
        If Tischnummer = 0 Then
            MsgBox("Kein freier Tisch verfügbar")
            Exit Sub
        End If

        ' The customer is stored on the table and written to the database before the table is
        ' opened for booking.
        Tischliste(Tischnummer).Kundennummer = KundenNummerDerzeitAngemeldet
        Tischliste(Tischnummer).Kundenname = lbl_KunuName.Text
        SchreibeTischDatenbank(Tischnummer)

        OeffneTischVonBuchungsMaske(Tischnummer, BedienerIndex)
        UntereBefehlsButtonsNormalisieren()
        WarteAufTischKlick = 0
        If My.Settings.BenutzerAutomatischAbmelden And Not Tischwechsel Then
            BenutzerAbmeldenTischUebersicht()
            Tischnummer = 0
            BedienerIndex = 0
            btn_focus.Focus()
        End If
        ' The card panel closes and the customer is cleared after the sale, whether or not
        ' automatic logout ran.
        Panel_Kundenkarte.Visible = False
        KundenNummerDerzeitAngemeldet = ""

    End Sub

#End Region

    Public Sub AlleTischPlanButtonsFettEntfernen()

        ' Every plan button is reset to regular style using the font name and size of
        ' Button_offenetische, removing the bold marking of the active plan.
        Button_offenetische.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Regular)
        Button_Plan1.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Regular)
        Button_Plan2.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Regular)
        Button_Plan3.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Regular)
        Button_Plan4.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Regular)
        Button_Plan5.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Regular)
        Panel_TischlisteManuell.Visible = False
        Panel_Mergeport.Visible = False

    End Sub

    Private Sub PictureBox_Fiskalmodul_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Fiskalmodul.DoubleClick

    End Sub

    Private Sub frm_hauptform_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Centres the bottom panel; "/" yields a Double that is rounded to Integer on assignment,
        ' e.g. width 1024 and panel 500 give 262, and the panel sits 71 pixels above the bottom.
        Panel_Unten_Mitte.Left = (ClientSize.Width - Panel_Unten_Mitte.Width) / 2
        Panel_Unten_Mitte.Top = ClientSize.Height - 71

        ' The top panel is widened by one pixel on each side so its border lies outside the client
        ' area.
        Panel_Oben.Left = -1
        Panel_Oben.Top = -1
        Panel_Oben.Width = ClientSize.Width + 2
        Panel_Oben.Height = 45

        Panel_ObenMitte.Left = (Panel_Oben.Width - Panel_ObenMitte.Width) / 2
        ' When the merge port is active the middle group shifts 10 pixels right.
        If My.Settings.MergePortAktiv Then
            Panel_ObenMitte.Left += 10
        End If
        ' The drop-down panels are aligned under their buttons by adding the middle panel's offset
        ' to each button's Left, which is relative to Panel_ObenMitte.
        Panel_Berichte.Left = Button_Berichte.Left + Panel_ObenMitte.Left
        Panel_Funktionen.Left = Button_Funktionen.Left + Panel_ObenMitte.Left
        Panel_Uhrzeit.Left = ClientSize.Width - Panel_Uhrzeit.Width
        If Panel_Tastenfeld.Visible Then
            Panel_Tastenfeld.Left = (ClientSize.Width - Panel_Tastenfeld.Width) / 2
            Panel_Tastenfeld.Top = (ClientSize.Height - Panel_Tastenfeld.Height) / 2
        End If

        Panel_TischlisteManuell.Left = -1
        Panel_TischlisteManuell.Top = 54
        ' The manual table list runs from 54 pixels down to 59 pixels above the bottom edge.
        Panel_TischlisteManuell.Height = ClientSize.Height - 113
        If Panel_Mergeport.Visible Then
            Panel_Mergeport.Left = (ClientSize.Width - Panel_Mergeport.Width) / 2
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Zeigt die aktuellen Infos im Hauptfensterkopf an
    ''' </summary>
    Public Sub ZeigeFensterTitelMain()

        ' Select Case matches the manager flag against this True value; managers get a trailing
        ' "*" after their name.
        Dim wahr As Boolean = True
        Dim Titeltext As String = "TorleVia FlexX PRO Kassensoftware " + VariableProduktVersion
        If BedienerIndex <> 0 Then
            Select Case Bediener(BedienerIndex).ManagerRecht
                Case False
                    Titeltext &= " | Angemeldet als " & Bediener(BedienerIndex).Name
                Case wahr
                    Titeltext &= " | Angemeldet als " & Bediener(BedienerIndex).Name & "*"
            End Select
        Else
            ' With nobody logged in, the data directory is shown instead of a name.
            Titeltext = Titeltext & " | " + FlexX_Datenverzeichnis
        End If

        ' Only a negative remaining-day count adds the expiry notice; 0 to 13 days add nothing,
        ' and demo mode skips the check.
        If Programmseriennummer.AnzahlVerbleibenderTage < 14 And Not DemoModus Then
            Dim tage As Integer = Programmseriennummer.AnzahlVerbleibenderTage
            If tage < 0 Then
                Titeltext &= " | Lizenz ausgelaufen! Bitte Verlängerung erwerben!"
            End If
        End If

        If DemoModus Then Titeltext &= " | DEMOVERSION (kein Lizenzmodul)"
        If Afterlife Then Titeltext &= " | BACKOFFICE LIZENZ"
        Me.Text = Titeltext

    End Sub

#Region "Button oben"
    Private Sub btn_Abmelden_Click(sender As Object, e As EventArgs) Handles Button_Abmelden.Click

        ' Logout closes both menus, clears the background image and table labels, resets the
        ' operator and restores the customer display to its initial output.
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False

        Me.BackgroundImage = Nothing
        LoescheLabelArray()

        BedienerIndex = 0
        Picture_Fingerprint.Visible = False
        BenutzerAbmeldenTischUebersicht()
        btn_focus.Focus()
        ' Kundenanzeige auf initial
        KundenAnzeigeAusgabe("#", "#")
        WarteAufTischKlick = 0
        UntereBefehlsButtonsNormalisieren()
    End Sub

    Private Sub Button_Berichte_Click(sender As Object, e As EventArgs) Handles Button_Berichte.Click

        Panel_Berichte.Top = 50
        Panel_Berichte.BringToFront()
        ' Toggles the report menu and always closes the function menu so that only one is open.
        Panel_Berichte.Visible = Not Panel_Berichte.Visible
        Panel_Funktionen.Visible = False
        WarteAufTischKlick = 0
    End Sub

    Private Sub Button_Funktionen_Click(sender As Object, e As EventArgs) Handles Button_Funktionen.Click

        UntereBefehlsButtonsNormalisieren()
        WarteAufTischKlick = 0
        ' Only the valid time-clock action is enabled: clock-out when the operator is clocked in,
        ' clock-in otherwise.
        If IstZeiterfassungAngemeldet(BedienerIndex) Then
            Button_Funktionen_ArbeitszeiAnmelden.Enabled = False
            Button_Funktionen_ArbeitszeitAbmelden.Enabled = True
        Else
            Button_Funktionen_ArbeitszeiAnmelden.Enabled = True
            Button_Funktionen_ArbeitszeitAbmelden.Enabled = False
        End If
        Panel_Funktionen.Left = Button_Funktionen.Left + Panel_ObenMitte.Left
        Panel_Funktionen.Top = 50
        Panel_Funktionen.BringToFront()
        Panel_Funktionen.Visible = Not Panel_Funktionen.Visible
        Panel_Berichte.Visible = False
    End Sub

#End Region

#Region "Funktions Menü"

    Private Sub Button_Funktion_TischUmsetzen_Click(sender As Object, e As EventArgs) Handles Button_Funktion_TischUmsetzen.Click

        ' Switches to the open-tables view before a source table is picked.
        Button_offenetische.PerformClick()

        UntereBefehlsButtonsNormalisieren()
        ' The condition amounts to "mode is not 4": the first press arms move-table mode, and a
        ' second press while it is armed cancels it and brings back the manual list.
        If WarteAufTischKlick = 0 Or WarteAufTischKlick <> 4 Then
            ' Mache bereitschaft für Tischklick
            UntereBefehlsButtonsNormalisieren()
            WarteAufTischKlick = 4 ' Tisch umsetzen
            Button_Funktion_TischUmsetzen.BackColor = Color.GreenYellow
            Button_Funktion_TischUmsetzen.Text = " Quelltisch?"
            Panel_Funktionen.Left = 11
            Panel_Funktionen.Top = 65
            Panel_TischlisteManuell.Visible = False
        Else
            WarteAufTischKlick = 0
            Panel_TischlisteManuell.Visible = True
            Panel_Funktionen.Visible = False
        End If
        btn_focus.Focus()
    End Sub

    Private Sub Button_Funktionen_Infobeleg_Click(sender As Object, e As EventArgs) Handles Button_Funktionen_Infobeleg.Click

        ' When plan 1 is active, the view is switched to open tables first so a table can be
        ' clicked.
        If WelcherTischPlanIstAktiv = 1 Then
            btn_offenetische_Click(sender, e)
        End If
        UntereBefehlsButtonsNormalisieren()
        ' Same toggle as for moving tables, with mode 1 for the info receipt.
        If WarteAufTischKlick = 0 Or WarteAufTischKlick <> 1 Then
            WarteAufTischKlick = 1
            Button_Funktionen_Infobeleg.BackColor = Color.GreenYellow
            Button_Funktionen_Infobeleg.Text = "Welcher Tisch?"
            Panel_Funktionen.Left = 11
            Panel_Funktionen.Top = 65
            Panel_TischlisteManuell.Visible = False
        Else
            WarteAufTischKlick = 0
            Panel_TischlisteManuell.Visible = True
            Panel_Funktionen.Visible = False
        End If
        btn_focus.Focus()
    End Sub

    Private Sub Button_Funktionen_Terminplaner_Click(sender As Object, e As EventArgs) Handles Button_Funktionen_Terminplaner.Click

        Panel_Funktionen.Visible = False
        Panel_Berichte.Visible = False
        ' Starts an external program from the application folder with a command-line switch,
        ' closing both menus first.
        Process.Start(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BFPSimpleCalendar.exe"), "/vonflexxpro")

    End Sub

    Private Sub Button_Funktionen_Backoffice_Click(sender As Object, e As EventArgs) Handles Button_Funktionen_Backoffice.Click

        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        ' The backoffice needs Sonderberechtigung3 or manager rights.
        If Not Bediener(BedienerIndex).Sonderberechtigung3 And Not Bediener(BedienerIndex).ManagerRecht Then
            MessageboxSelf("Sie haben keine Berechtigung um das Backoffice aufzurufen!", "Keine Berechtigung", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Before the main form hides, key handling, the table labels, the clock timer and the
        ' virtual customer display are suspended; they are restored once the dialog returns.
        NichtAufSchluesselReagieren = True
        LoescheLabelArray()
        Timer_Uhrzeit.Enabled = False
        KundenanzeigeZeit = 0
        FRM_VirtuelleKundenanzeige.Hide()
        Me.Visible = False
        '###########################
        ' Backoffice starten
        '###########################
        If Bediener(BedienerIndex).Sonderberechtigung3 And Not Bediener(BedienerIndex).ManagerRecht Then
            FRM_AssistentenMenue.ShowDialog()
        Else
            frm_backoffice.ShowDialog()
        End If
        Me.Visible = True
        KundenAnzeigeAusgabe("#", "#")

        '###########################
        ' Neu einlesen wegen Aenderungen Tischplan / Tischliste im Backoffice vorgenommen
        '###########################

        LadeTischplanBilder()

        ' Reloads the plan because tables or plans may have changed in the backoffice.
        ZeigeLetztenAktivenTischplan()

        LadeTischListeNachBackoffice = False
        Timer_Uhrzeit.Enabled = True
        NichtAufSchluesselReagieren = False


        ZeigeBedienerSchnellAnmeldeTasten()
        ' Demo mode is recomputed from the dongle check, which is why the title is rebuilt at the
        ' end.
        DemoModus = PruefeDongle()
        ' Nach Backoffice Tischeingabefeld einschalten
        If WelcherTischPlanIstAktiv = 1 Then
            Label_Tischnummer.Text = ""
            Label_Tischnummer.Focus()
        Else
            btn_focus.Focus()
        End If

        ' Tischplan-Buttons neu setzen
        Panel_TischlisteManuell.BackColor = Color.White

        ' Plan buttons take their colour and caption from Tischplan(1) to Tischplan(5); an empty
        ' caption hides the button.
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

        If Tischplan(1).Beschriftung = "" Then
            Button_Plan1.Visible = False
        Else
            Button_Plan1.Visible = True
        End If

        If Tischplan(2).Beschriftung = "" Then
            Button_Plan2.Visible = False
        Else
            Button_Plan2.Visible = True
        End If

        If Tischplan(3).Beschriftung = "" Then
            Button_Plan3.Visible = False
        Else
            Button_Plan3.Visible = True
        End If

        If Tischplan(4).Beschriftung = "" Then
            Button_Plan4.Visible = False
        Else
            Button_Plan4.Visible = True
        End If

        If Tischplan(5).Beschriftung = "" Then
            Button_Plan5.Visible = False
        Else
            Button_Plan5.Visible = True
        End If

        ZeigeFensterTitelMain()

    End Sub

    ' Rechnungen nachdrucken
    Private Sub Button_Funktionen_Nachdruck_Click(sender As Object, e As EventArgs) Handles Button_Funktionen_Nachdruck.Click

        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        TischUmsetzenNormalisieren()
        btn_focus.Focus()
        ' The wait cursor and DoEvents let the cursor change show before the modal reprint dialog
        ' loads.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        frm_rechnungsnachdruck.ShowDialog()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Button_Funktionen_ArbeitszeiAnmelden_Click(sender As Object, e As EventArgs) Handles Button_Funktionen_ArbeitszeiAnmelden.Click

        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        Button_Abmelden.Image = My.Resources.uhrschwarz12
        ' Clocking in first clocks the operator out, so a repeated clock-in does not stack open
        ' entries; the button icon marks the clocked-in state.
        ZeiterfassungAbmelden(BedienerIndex)
        ZeiterfassungAnmelden(BedienerIndex, False)
        TischUmsetzenNormalisieren()
        btn_focus.Focus()
    End Sub

    Private Sub Button_Funktionen_ArbeitszeitAbmelden_Click(sender As Object, e As EventArgs) Handles Button_Funktionen_ArbeitszeitAbmelden.Click

        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        Button_Abmelden.Image = Nothing
        ' Clocking out also logs the operator out fully, like the logout button.
        ZeiterfassungAbmelden(BedienerIndex)
        TischUmsetzenNormalisieren()
        LoescheLabelArray()
        BedienerIndex = 0
        Picture_Fingerprint.Visible = False
        BenutzerAbmeldenTischUebersicht()
        btn_focus.Focus()
        KundenAnzeigeAusgabe("#", "#")
    End Sub

    Private Sub Button_Funktionen_Beenden_Click(sender As Object, e As EventArgs) Handles Button_Funktionen_Beenden.Click

        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        ' Closes the main form.
        Close()
    End Sub
#End Region

End Class
