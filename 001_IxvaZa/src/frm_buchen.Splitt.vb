' Splits a table's booked items between seats, fetches and sends the remote-display call list, and
' edits the price or quantity of the active booking. All of it works on shared 1-based arrays,
' mainly TischArtikelListe (slots 1 to 1000) and Ferndisplay, and on form-level state. In the
' split flow, the source and target combo boxes go through PruefeQuelleZiel, which sets
' Tischteilungsflag. ZeigeSplittListbox then lists that seat's items and fills BuchungsID, so each
' list row maps to a slot. Clicking a row moves the item, or part of it, to the target seat and
' redraws the list. A single input panel serves both price and quantity edits, and its OK button
' tells them apart by the label text.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.Cursor
Imports Microsoft.WindowsCE.Forms
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Windows

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds ListBox_Splitt for the seat in Tischteilungsflag. Each parent item is followed by
    ''' its modifiers, which are entries whose InterneSubID equals the parent's InterneID on the
    ''' same seat, indented three spaces. A final total row is added, and the total Menge*Preis goes
    ''' to lbl_Summe.
    ''' </summary>
    Public Sub ZeigeSplittListbox()
        Dim Buchungsname As String
        Dim Buchungspreis As String
        Dim Buchungsmenge As String
        Dim Speisesaal As String
        Dim MengeStatus As String
        Dim Summe As Double
        Dim SplittSumme As Double
        Dim AktuelleBuchungsnummer As Integer
        Dim i As Integer
        Dim ZaehlerFuerArray As Integer

        Dim Summenzeile As String
        Dim Punkte As String


        Punkte = ""
        Buchungsmenge = ""
        Buchungsname = ""
        Buchungspreis = ""
        Summe = 0
        SplittSumme = 0

        AktuelleBuchungsnummer = 0
        Speisesaal = ""
        ' Re-dimensioning discards the previous row-to-item mapping. Indices 0 to 1000 match the
        ' zero-based SelectedIndex of the list box.
        ReDim BuchungsID(1000)

        Dim u As Integer
        ' AngezeigtTemp marks slots already listed in this pass, so a modifier printed under its
        ' parent is not printed again as a top-level row. The flags must be cleared before every
        ' rebuild.
        For u = 1 To 1000
            TischArtikelListe(u).AngezeigtTemp = False
        Next u

        ZaehlerFuerArray = 0


        ListBox_Splitt.Items.Clear()

        ' A slot is listed only if it has an Artikelnummer, belongs to the selected seat, is not
        ' yet shown and its Menge is not exactly -0.0012.
        For i = 1 To 1000

            '# nach unterstisch
            '! nach nicht gebucht
            If TischArtikelListe(i).Artikelnummer <> "" And Tischteilungsflag = TischArtikelListe(i).Untertisch And TischArtikelListe(i).Menge <> -0.0012 And Not TischArtikelListe(i).AngezeigtTemp Then

                'aktueller Artikel

                Summe = Summe + (TischArtikelListe(i).Menge * TischArtikelListe(i).Preis)
                SplittSumme = SplittSumme + TischArtikelListe(i).Menge


                If TischArtikelListe(i).Menge <> TischArtikelListe(i).MengeSchonGebucht Then
                    MengeStatus = "!"
                Else
                    MengeStatus = ""
                End If

                ' Speisesaal is not reset in the inner loop, so modifier rows reuse their parent's
                ' "#n " seat prefix.
                If TischArtikelListe(i).Untertisch <> 0 Then
                    Speisesaal = "#" & TischArtikelListe(i).Untertisch.ToString & " "
                Else
                    Speisesaal = ""
                End If

                ' The quantity is right-aligned in two characters. For example, 3 gives " 3 " and
                ' 12 gives "12 ". Anything above 99 shows as "## ", because 150 would otherwise be
                ' cut to "50".
                Buchungsmenge = Strings.Right(" " & TischArtikelListe(i).Menge.ToString, 2) & " "
                If TischArtikelListe(i).Menge > 99 Then Buchungsmenge = "## "
                ' The seat prefix, the "!" marker and the name are padded or cut to exactly 20
                ' characters, which keeps the price column aligned.
                Buchungsname = Strings.Left(Speisesaal & MengeStatus & TischArtikelListe(i).Bezeichnung & Space(20), 20) & " "
                ' The formatted price is right-aligned in six characters. A longer formatted price
                ' keeps only its last six characters.
                Buchungspreis = Strings.Right(Space(6) & FormatNumber(TischArtikelListe(i).Preis, 2), 6)
                ListBox_Splitt.Items.Add(Buchungsmenge & Buchungsname & Buchungspreis)

                ' ZaehlerFuerArray advances once per added row, so BuchungsID(n) holds the
                ' InterneID of list row n. The selection handler uses that value directly as a
                ' slot index. The total row gets no entry, so its slot keeps 0 from the ReDim.
                BuchungsID(ZaehlerFuerArray) = TischArtikelListe(i).InterneID
                ZaehlerFuerArray = ZaehlerFuerArray + 1

                ' ListIndex stores the row position of the slot. AktuelleBuchungsnummer moves in
                ' step with ZaehlerFuerArray.
                TischArtikelListe(i).ListIndex = AktuelleBuchungsnummer
                AktuelleBuchungsnummer = AktuelleBuchungsnummer + 1

                TischArtikelListe(i).AngezeigtTemp = True


                ' Mit Modifikationen
                Dim u2 As Integer
                ' Scans all 1000 slots for modifiers of slot i. Modifier rows use a 19-character
                ' name and a three-space indent, so they stay the same width as parent rows.
                For u2 = 1 To 1000

                    If Not TischArtikelListe(u2).AngezeigtTemp And Not TischArtikelListe(u2).Menge = 0 And TischArtikelListe(i).InterneID = TischArtikelListe(u2).InterneSubID And TischArtikelListe(i).Untertisch = TischArtikelListe(u2).Untertisch Then


                        Summe = Summe + TischArtikelListe(u2).Menge * TischArtikelListe(u2).Preis
                        SplittSumme = SplittSumme + TischArtikelListe(u2).Menge


                        If TischArtikelListe(u2).Menge <> TischArtikelListe(u2).MengeSchonGebucht Then
                            MengeStatus = "!"
                        Else
                            MengeStatus = ""
                        End If

                        Buchungsmenge = Strings.Right(" " & TischArtikelListe(u2).Menge.ToString, 2) & " "
                        If TischArtikelListe(u2).Menge > 99 Then Buchungsmenge = "## "
                        Buchungsname = Strings.Left(Speisesaal & MengeStatus & TischArtikelListe(u2).Bezeichnung & Space(19), 19) & " "
                        Buchungspreis = Strings.Right(FormatNumber(TischArtikelListe(u2).Preis, 2), 6)
                        ListBox_Splitt.Items.Add("   " & Buchungsmenge & Buchungsname & Buchungspreis)

                        BuchungsID(ZaehlerFuerArray) = TischArtikelListe(u2).InterneID
                        ZaehlerFuerArray = ZaehlerFuerArray + 1

                        TischArtikelListe(u2).ListIndex = AktuelleBuchungsnummer
                        AktuelleBuchungsnummer = AktuelleBuchungsnummer + 1

                        TischArtikelListe(u2).AngezeigtTemp = True
                    End If
                Next u2

            End If
        Next i

        ' The total row is appended last, so it never shifts the row indices of the item rows
        ' above it.
        ListBox_Splitt.Items.Add("   Summe: " & FormatNumber(Summe, 2))

        lbl_Summe.Text = FormatNumber(Summe, 2)

    End Sub

    ''' <summary>
    ''' Leaves the split panel without billing. Refresh repaints the hidden panel before the wait
    ''' cursor appears, because the following refresh runs on the UI thread.
    ''' </summary>
    Private Sub Button_abbrechenSplitt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_abbrechenSplitt.Click

        lbl_Summe.Visible = False


        Panel_Splitt.Visible = False
        Refresh()
        Cursor.Current = Cursors.WaitCursor()

        ' KommtVonSplittFunktion is set before AktualisiereBuchungsListBox, so that call sees
        ' "SPLITT".
        Global.IxvaZa.mdl_Hauptmodul.KommtVonSplittFunktion = "SPLITT"

        AktualisiereBuchungsListBox()

        Cursor.Current = Cursors.Default()

    End Sub

    ''' <summary>
    ''' Bills one seat on its own. The booking list is refreshed first, and seat 0 needs
    ''' confirmation. After that the view switches to the touch keys with Tischteilungsflag set to
    ''' the source seat.
    ''' </summary>
    Private Sub Button_Teilabrechnung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Teilabrechnung.Click

        lbl_Summe.Visible = False

        Refresh()
        Cursor.Current = Cursors.WaitCursor()
        Global.IxvaZa.mdl_Hauptmodul.KommtVonSplittFunktion = "SPLITT"


        AktualisiereBuchungsListBox()

        Cursor.Current = Cursors.Default()

        If ComboBox_quellplatz.Text = "0" Then
            Dim result As MsgBoxResult
            result = MessageBox.Show("Wirklich den Platz 0 abrechnen? Um den gesplitteten Teil abzurechnen klicken Sie vorher auf '< tauschen>'", "Platz 0 abrechnen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If result = MsgBoxResult.No Then Exit Sub

        End If

        Panel_Splitt.Visible = False
        ' Prefixing "0" lets an empty combo text convert to 0. For example, "3" becomes "03",
        ' which converts to 3.
        Tischteilungsflag = 0 & ComboBox_quellplatz.Text
        AktualisiereBuchungsListBox()
        Listenansicht = False
        ListBox_Buchung.Visible = False
        Panel_Touchtasten.Visible = True

        btn_modifikation.Text = "Änderung zu"
        btn_Modif.Text = "Änderung"

        EinmalNichtNachUnterTischFragen = -1


        ZeigeTouchScreenTasten(SplittTouchEbene)
        lbl_Titel.Text = "Teilabrechnung" & vbNewLine & "Tisch " & Tischnummer.ToString & "/" & ComboBox_quellplatz.Text


    End Sub

    ''' <summary>
    ''' Swaps source and target. PruefeQuelleZiel is called explicitly so Tischteilungsflag holds
    ''' the new source before the list is rebuilt from it.
    ''' </summary>
    Private Sub btn_tauschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_tauschen.Click

        Dim temp As String
        temp = ComboBox_quellplatz.Text

        ComboBox_quellplatz.Text = ComboBox_Zielplatz.Text
        ComboBox_Zielplatz.Text = temp

        PruefeQuelleZiel()

        ZeigeSplittListbox()

    End Sub

    Private Sub ComboBox_quellplatz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_quellplatz.SelectedIndexChanged


        PruefeQuelleZiel()

    End Sub
    ''' <summary>
    ''' When source and target are the same, moving is impossible, so the list and the billing
    ''' button are disabled and the flag becomes 0. Otherwise the flag takes the source seat. The
    ''' list is not redrawn here.
    ''' </summary>
    Sub PruefeQuelleZiel()
        If ComboBox_Zielplatz.Text = ComboBox_quellplatz.Text Then
            ListBox_Splitt.Enabled = False
            Button_Teilabrechnung.Enabled = False
            Tischteilungsflag = 0
        Else
            ListBox_Splitt.Enabled = True
            Button_Teilabrechnung.Enabled = True
            Tischteilungsflag = 0 & ComboBox_quellplatz.Text

        End If


    End Sub

    Private Sub ComboBox_Zielplatz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Zielplatz.SelectedIndexChanged
        PruefeQuelleZiel()

    End Sub



    ''' <summary>
    ''' Moves the clicked item from the source seat to the target seat. If SplittMengenVorgabe is
    ''' smaller than the item's Menge, only that quantity is split off into a new slot.
    ''' </summary>
    Private Sub ListBox_Splitt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Splitt.SelectedIndexChanged

        ' SelectedIndex is -1 when no row is selected, for example right after the list is
        ' cleared.
        If ListBox_Splitt.SelectedIndex = -1 Then Exit Sub

        ' The list stays disabled while the arrays are changed and ZeigeSplittListbox clears and
        ' refills it.
        ListBox_Splitt.Enabled = False

        lbl_Summe.Visible = False

        Dim i As Integer

        i = 0

        Dim Zieltisch As Integer
        Zieltisch = 0 & ComboBox_Zielplatz.Text

        ' The row index goes through BuchungsID to the item's InterneID, which is used as the slot
        ' number.
        i = BuchungsID(ListBox_Splitt.SelectedIndex)

        ' Empty slots or zero quantities are ignored. Items whose Menge differs from
        ' MengeSchonGebucht have not been fully booked yet and cannot be moved.
        If TischArtikelListe(i).Bezeichnung = "" Or TischArtikelListe(i).Menge = 0 Then


        ElseIf TischArtikelListe(i).Menge <> TischArtikelListe(i).MengeSchonGebucht Then

            MessageBox.Show("Artikel müssen zuerst am Tisch gebucht werden, bevor Sie eine Teilabrechnung durchführen!", "Nicht möglich")

        Else


            Dim AktuelleAnzahl As Double
            Dim j As Integer

            AktuelleAnzahl = 0

            AktuelleAnzahl = TischArtikelListe(i).Menge

            ' The preset quantity is capped at the item's Menge. For example, a preset of 5 on an
            ' item of 3 becomes 3, and the whole item moves.
            If AktuelleAnzahl < SplittMengenVorgabe Then SplittMengenVorgabe = AktuelleAnzahl

            If SplittMengenVorgabe = TischArtikelListe(i).Menge Then

                lbl_SplittTitel.Text = TischArtikelListe(i).Bezeichnung

                ' Whole move: the item changes seat, and every modifier pointing at it follows in
                ' the loop below.
                TischArtikelListe(i).Untertisch = Zieltisch

                TischArtikelListe(i).MengeSchonGebucht = TischArtikelListe(i).Menge
                ' An InterneSubID of -1 detaches the moved entry from any parent, so a moved
                ' modifier is listed as its own item on the target seat.
                TischArtikelListe(i).InterneSubID = -1

                For j = 1 To 1000

                    If TischArtikelListe(j).InterneSubID = TischArtikelListe(i).InterneID Then
                        TischArtikelListe(j).Untertisch = TischArtikelListe(i).Untertisch
                    End If
                Next j


            Else

                ' Partial move, for example Menge 5 with a preset of 2. The original keeps 3 on
                ' the source seat, and a new slot gets 2 on the target.
                TischArtikelListe(i).Menge = TischArtikelListe(i).Menge - SplittMengenVorgabe
                TischArtikelListe(i).MengeSchonGebucht = TischArtikelListe(i).Menge


                Dim m As Integer

                ' The original's Untertisch is unchanged in this branch, so its modifiers stay
                ' with the remaining quantity on the source seat.
                For m = 1 To MaxArtikelAufTischLoaded
                    If TischArtikelListe(m).InterneSubID = TischArtikelListe(i).InterneID Then
                        TischArtikelListe(m).Untertisch = TischArtikelListe(i).Untertisch

                    End If
                Next

                ' The next free slot after MaxArtikelAufTischLoaded receives a copy of the item's
                ' article, price, tax, printer and course data. It has no modifiers (Modifyer 0).
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Artikelnummer = TischArtikelListe(i).Artikelnummer
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Bezeichnung = TischArtikelListe(i).Bezeichnung


                lbl_SplittTitel.Text = TischArtikelListe(i).Bezeichnung


                TischArtikelListe(MaxArtikelAufTischLoaded + 1).IstNormalInfoartikel = TischArtikelListe(i).IstNormalInfoartikel
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Modifyer = 0

                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = TischArtikelListe(i).Steuer
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = TischArtikelListe(i).Preis
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Einkaufspreis = TischArtikelListe(i).Einkaufspreis

                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Normalpreis = TischArtikelListe(i).Normalpreis
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Normalsteuer = TischArtikelListe(i).Normalsteuer

                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Menge = SplittMengenVorgabe
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).MengeSchonGebucht = SplittMengenVorgabe

                ' InterneID is set equal to the slot number, so later BuchungsID lookups resolve
                ' to this slot.
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).InterneID = MaxArtikelAufTischLoaded + 1
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).InterneSubID = -1
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Untertisch = Zieltisch
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Zusatztext = TischArtikelListe(i).Zusatztext

                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Speisenfolge = TischArtikelListe(i).Speisenfolge
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Artikelgruppe = TischArtikelListe(i).Artikelgruppe
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Drucker1 = TischArtikelListe(i).Drucker1
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Drucker2 = TischArtikelListe(i).Drucker2


                TischArtikelListe(MaxArtikelAufTischLoaded + 1).InterneSubID = -1
                ' Raising MaxArtikelAufTischLoaded reserves the slot, so the next split writes to
                ' the slot after it.
                MaxArtikelAufTischLoaded = MaxArtikelAufTischLoaded + 1

            End If

            ZeigeSplittListbox()

        End If

        ListBox_Splitt.Enabled = True

        ' The preset quantity returns to 1 after every selection, whether or not anything moved.
        SplittMengenVorgabe = 1
        ZeigeVorwahlButtons()

    End Sub

    ''' <summary>
    ''' Toggles the "mehr" preselection. Both states use a multiplier of 1. The title shows the
    ''' active booking with the current preselection.
    ''' </summary>
    Private Sub btn_mehr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_mehr.Click

        If Modifikator_Vorwahl = "mehr" Then
            Modifikator_Vorwahl = ""
            Modifikator_Multiplikator = 1
        Else
            Modifikator_Vorwahl = "mehr"
            Modifikator_Multiplikator = 1
        End If
        lbl_AenderungsTitel.Text = TischArtikelListe(AktiveBuchungsID).Bezeichnung & " " & Modifikator_Vorwahl

    End Sub

    ''' <summary>
    ''' Toggles the "weniger" preselection. Selecting it sets the multiplier to -1, and switching it
    ''' off sets it back to 1.
    ''' </summary>
    Private Sub btn_weniger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_weniger.Click

        If Modifikator_Vorwahl = "weniger" Then
            Modifikator_Vorwahl = ""
            Modifikator_Multiplikator = 1
        Else
            Modifikator_Vorwahl = "weniger"
            Modifikator_Multiplikator = -1
        End If
        lbl_AenderungsTitel.Text = TischArtikelListe(AktiveBuchungsID).Bezeichnung & " " & Modifikator_Vorwahl


    End Sub

    ''' <summary>
    ''' The price panel opens only for users with PreisAenderungsRecht.
    ''' </summary>
    Private Sub btn_extra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Preisaenderung.Click

        If PDABediener.PreisAenderungsRecht Then
            ZeigePreisAenderung()
        Else
            MsgBox("Preisänderungen für diesen Benutzer nicht erlaubt!", MsgBoxStyle.Critical, "fehlende Rechte")
        End If


    End Sub

    ''' <summary>
    ''' Opens the full-screen remote-display panel and loads the table's list over TCP. The form is
    ''' disabled during the call. A non-empty return value means failure, and then GlobalCommError
    ''' is shown. Cursor and Enabled are restored on both paths.
    ''' </summary>
    Public Sub ShowFerndisplayAbruf()

        Label_Abruf.Text = "Ferndisplay Tisch " & Tischnummer.ToString & " abrufen"

        Panel_Fernabruf.Top = 0
        Panel_Fernabruf.Left = 0

        Panel_Fernabruf.Width = Global_Width
        Panel_Fernabruf.Height = Global_Height
        Panel_Fernabruf.Visible = True

        Dim Error_string As String

        Cursor.Current = Cursors.WaitCursor()
        Enabled = False
        Error_string = GetFernDisplayTCP(Tischnummer)

        If Error_string <> "" Then
            MsgBox(GlobalCommError)
            Cursor.Current = Cursors.Default
            Enabled = True
            Exit Sub
        End If


        Cursor.Current = Cursors.Default
        Enabled = True


        ZeigeFernabruf()

    End Sub

    ''' <summary>
    ''' Lists Ferndisplay entries from slot 1 until the first empty Buchungsnummer, and marks called
    ''' entries with "# ". Because rows are added without gaps, row n matches slot n+1.
    ''' </summary>
    Public Sub ZeigeFernabruf()
        Dim i As Integer

        ListBox_Fernabruf.Items.Clear()

        For i = 1 To 1000

            If Ferndisplay(i).Buchungsnummer = "" Then Exit For

            If Ferndisplay(i).Abruf Then
                ListBox_Fernabruf.Items.Add("# " & Ferndisplay(i).Bezeichnung)
            Else
                ListBox_Fernabruf.Items.Add("  " & Ferndisplay(i).Bezeichnung)
            End If

        Next i


    End Sub

    Private Sub btn_Fernabrufexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fernabrufexit.Click
        Panel_Fernabruf.Visible = False

    End Sub

    ''' <summary>
    ''' Sends the call list. The panel closes only when the send returns an empty string. On failure
    ''' it stays open and shows GlobalCommError.
    ''' </summary>
    Private Sub btn_annoncieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_annoncieren.Click

        Dim ergebnis_string As String

        Cursor.Current = Cursors.WaitCursor()
        Enabled = False
        ergebnis_string = SendFerndisplayTCP()

        If ergebnis_string <> "" Then

            MsgBox(GlobalCommError)
            Cursor.Current = Cursors.Default
            Enabled = True
            Exit Sub

        End If

        Cursor.Current = Cursors.Default
        Enabled = True

        Panel_Fernabruf.Visible = False


    End Sub

    Private Sub ListBox_Fernabruf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Fernabruf.SelectedIndexChanged

        If ListBox_Fernabruf.SelectedIndex <> -1 Then

            Dim index As Integer

            ' Row indices start at 0 and Ferndisplay starts at 1, so 1 is added. Toggling Abruf
            ' and redrawing updates the "# " marker.
            index = ListBox_Fernabruf.SelectedIndex + 1

            If Ferndisplay(index).Abruf = False Then

                Ferndisplay(index).Abruf = True
            Else
                Ferndisplay(index).Abruf = False
            End If

            ZeigeFernabruf()

        End If

    End Sub

    ''' <summary>
    ''' Allows a price change only while nothing of the active booking has been booked yet
    ''' (MengeSchonGebucht 0). The panel opens in price mode, with the +/- buttons hidden and an
    ''' empty text box.
    ''' </summary>
    Public Sub ZeigePreisAenderung()

        If TischArtikelListe(AktiveBuchungsID).MengeSchonGebucht = 0 Then

            btn_minusmenge.Visible = False
            btn_plusmenge.Visible = False

            TextBox_preis.Enabled = True
            Panel_Inputbox.Left = 0
            Panel_Inputbox.Top = 0
            Panel_Inputbox.Height = Global_Height
            Panel_Inputbox.Width = Global_Width

            Panel_Inputbox.Visible = True
            TextBox_preis.Text = ""

            ' btn_preisok_Click tells the modes apart by this label's first five characters.
            ' "Preis für" selects price mode here, and btn_Menge_Click writes "Menge ändern".
            lbl_preiseingeben.Text = "Preis für " & TischArtikelListe(AktiveBuchungsID).Bezeichnung
            lbl_preiseingabe.Text = "Normalpreis: " & FormatNumber(TischArtikelListe(AktiveBuchungsID).Normalpreis, 2) & vbNewLine & "aktueller Preis: " & FormatNumber(TischArtikelListe(AktiveBuchungsID).Preis, 2)

            TextBox_preis.Focus()

        Else
            MsgBox("Nachträgliche Preisänderung nicht erlaubt " & TischArtikelListe(AktiveBuchungsID).Bezeichnung)
        End If


    End Sub

    ''' <summary>
    ''' InputPanel is the Windows CE soft input panel. Enabling it shows the on-screen keyboard for
    ''' typing.
    ''' </summary>
    Private Sub TextBox_preis_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_preis.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_preis.TextChanged

    End Sub

    Private Sub Label5_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_preiseingabe.ParentChanged



    End Sub

    ''' <summary>
    ''' Confirms the shared input panel. Dots are replaced with commas, so "2.50" and "2,50" are
    ''' handled alike before IsNumeric and CDbl parse the text.
    ''' </summary>
    Private Sub btn_preisok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_preisok.Click

        TextBox_preis.Text = Replace(TextBox_preis.Text, ".", ",")

        If Strings.Left(lbl_preiseingeben.Text, 5) = "Menge" Then

            If IsNumeric(TextBox_preis.Text) Then
                Dim Neumenge As Double = CDbl(TextBox_preis.Text)
                ' Lowering the quantity below what is already booked needs StornoRecht or
                ' ManagerRecht. For example, with 3 booked and 2 entered by a user without those
                ' rights, a message appears and Menge stays unchanged.
                If Neumenge < TischArtikelListe(AktiveBuchungsID).MengeSchonGebucht And Not (PDABediener.StornoRecht Or PDABediener.ManagerRecht) Then
                    MsgBox("nicht stornoberechtigt")
                Else
                    TischArtikelListe(AktiveBuchungsID).Menge = Neumenge
                End If
            End If

            ' In quantity mode the panel closes and the edit view is left even for non-numeric
            ' input. In price mode the panel stays open until a number is entered.
            AktualisiereBuchungsListBox()

            Panel_Inputbox.Visible = False
            btn_AenderungAbbrechen_Click(sender, e)
        Else


            If IsNumeric(TextBox_preis.Text) Then
                TischArtikelListe(AktiveBuchungsID).Preis = CDbl(TextBox_preis.Text)
                AktualisiereBuchungsListBox()
                Panel_Inputbox.Visible = False
            End If
        End If
    End Sub

    Private Sub btn_preisabbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_preisabbruch.Click
        Panel_Inputbox.Visible = False

    End Sub

    Private Sub ListBox_Buchung_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Buchung.Validated


    End Sub

    ''' <summary>
    ''' Opens the shared panel in quantity mode, with the +/- buttons visible and the current Menge
    ''' prefilled.
    ''' </summary>
    Private Sub btn_Menge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Menge.Click


        btn_minusmenge.Visible = True
        btn_plusmenge.Visible = True

        TextBox_preis.Enabled = False

        Panel_Inputbox.Left = 0
        Panel_Inputbox.Top = 0
        Panel_Inputbox.Height = Global_Height
        Panel_Inputbox.Width = Global_Width

        Panel_Inputbox.Visible = True

        TextBox_preis.Text = TischArtikelListe(AktiveBuchungsID).Menge.ToString
        TextBox_preis.Enabled = True

        lbl_preiseingeben.Text = "Menge ändern für " & TischArtikelListe(AktiveBuchungsID).Bezeichnung

        lbl_preiseingabe.Text = "Aktuelle Menge: " & TischArtikelListe(AktiveBuchungsID).Menge.ToString
        btn_preisok.Focus()

    End Sub

    ''' <summary>
    ''' Lowers the quantity by one and writes it straight to the booking, so cancelling the panel
    ''' keeps the change. Without storno or manager rights, it only lowers a value above the booked
    ''' quantity. For example, with 2 booked, text 3 becomes 2, and a second press is refused.
    ''' </summary>
    Private Sub btn_minusmenge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minusmenge.Click

        Dim Zielmenge As Double

        If IsNumeric(TextBox_preis.Text) Then

            Zielmenge = CDbl(TextBox_preis.Text)

            If PDABediener.StornoRecht Or PDABediener.ManagerRecht Then
                Zielmenge = Zielmenge - 1
            ElseIf TischArtikelListe(AktiveBuchungsID).MengeSchonGebucht < Zielmenge Then
                Zielmenge = Zielmenge - 1
            Else
                MsgBox("nicht stornoberechtigt")
                Exit Sub
            End If


            TischArtikelListe(AktiveBuchungsID).Menge = Zielmenge
            TextBox_preis.Text = Zielmenge.ToString

        End If
    End Sub

    ''' <summary>
    ''' Raises the quantity by one and writes it at once. It also clears InterneSubID, which
    ''' detaches the booking from any parent item.
    ''' </summary>
    Private Sub btn_plusmenge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_plusmenge.Click

        Dim Zielmenge As Double

        If IsNumeric(TextBox_preis.Text) Then

            Zielmenge = CDbl(TextBox_preis.Text)

            Zielmenge = Zielmenge + 1


            TischArtikelListe(AktiveBuchungsID).Menge = Zielmenge
            TischArtikelListe(AktiveBuchungsID).InterneSubID = -1
            TextBox_preis.Text = Zielmenge.ToString
        End If
    End Sub

    ''' <summary>
    ''' Adds one directly from the edit view, then updates the title and the booking list.
    ''' </summary>
    Private Sub btn_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Plus.Click
        TischArtikelListe(AktiveBuchungsID).Menge += 1
        ZeigeTitel(TischArtikelListe(AktiveBuchungsID).Menge.ToString & "x " & TischArtikelListe(AktiveBuchungsID).Bezeichnung)
        AktualisiereBuchungsListBox()
    End Sub


    Private Sub btn_Modif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Modif.Click

        btn_modifikation_Click(sender, e)

    End Sub

    Private Sub Picturebox_xx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picturebox_xx.Click

    End Sub
    ''' <summary>
    ''' Copies the rectangle rect from gx's device surface into a new bitmap at 0,0 with BitBlt.
    ''' Both device contexts are released before g is disposed. gx stays with the caller, and the
    ''' caller also owns the returned bitmap.
    ''' </summary>
    Private Function GetControlBitmap(ByVal gx As Graphics, ByVal rect As Rectangle) As Bitmap
        Dim result As New Bitmap(rect.Width, rect.Height)
        Dim g As Graphics = Graphics.FromImage(result)
        BitBlt(g.GetHdc(), 0, 0, rect.Width, rect.Height, _
               gx.GetHdc(), rect.Left, rect.Top, SRCCOPY)
        g.ReleaseHdc() : gx.ReleaseHdc()
        g.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' Closes the handwriting panel and clears HandschriftAktiv so the rest of the form no longer
    ''' treats handwriting as active.
    ''' </summary>
    Private Sub btn_HandschriftlichAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_HandschriftlichAbbrechen.Click
        Panel_handschriftlich.Visible = False
        HandschriftAktiv = False
    End Sub


End Class
