' Builds the table-split view and books customer-card lines for the current table, all working on
' the shared array TischArtikelListe (rows 1 to 1000) and the active sub-table index
' TischTeilungsFlag. TischTeilungAnzeigen totals each sub-table's rows and shows the panel with
' one button per sub-table. The shared click handler stores the chosen sub-table or resets the
' split, then refreshes the display and re-enables the form. PunkteEinloesen and
' BucheKundenKartenAufladung each write one row into the first free slot, tagged with the active
' sub-table, so their amounts count toward that sub-table's total the next time the panel is
' shown.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Newtonsoft

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the split panel with each of the 11 buttons (main table 0 and sub-tables 1 to 10)
    ''' labelled with that part's current total. A part is highlighted when any row references it.
    ''' </summary>
    Public Sub TischTeilungAnzeigen(Optional OberflächeNichtSperren As Boolean = False)
        Dim TischTeilBetrag(11) As Double
        Dim TischTeilFlagZähler As Integer
        Dim TischTeilBelegt(10) As Boolean
        If OberflächeNichtSperren = False Then ' wenn die Tischteilung aus der Preisliste aufgerufen wird, dann soll der Rest der Oberfläche nicht gesperrt werden
            Panel_Bereich0.Enabled = False
            Panel_Bereich2.Enabled = False
            ListView_Buchung.Enabled = False
        End If
        ' The panel is laid exactly over Panel_Bereich1, taking its position and size, so it
        ' covers that area instead of shifting the layout.
        Panel_TischTeilung.Visible = True
        Panel_TischTeilung.Left = Panel_Bereich1.Left
        Panel_TischTeilung.Top = Panel_Bereich1.Top
        Panel_TischTeilung.Width = Panel_Bereich1.Width
        Panel_TischTeilung.Height = Panel_Bereich1.Height
        ' Every slot from 1 to 1000 is visited, including empty ones. Each slot adds Preis times
        ' Menge to the sum of its Untertisch and marks that index as used. Negative quantities,
        ' such as redeemed points, lower the sum.
        For TischTeilFlagZähler = 1 To 1000
            TischTeilBetrag(TischArtikelListe(TischTeilFlagZähler).Untertisch) += (TischArtikelListe(TischTeilFlagZähler).Preis * TischArtikelListe(TischTeilFlagZähler).Menge)
            TischTeilBelegt(TischArtikelListe(TischTeilFlagZähler).Untertisch) = True
        Next
        If TischTeilBetrag(0) = 0 Then TischTeilBelegt(0) = False ' der Haupttisch darf nur angekreuzt werden, wenn er auch einen Betrag hat
        ' Example: rows of 2.50 x 3 and 1.00 x 2 with Untertisch 2 give TischTeilBetrag(2) = 9.5,
        ' and that button reads "Tisch <n>/2" with the amount to two decimals on a second line.
        btn_TischTeil0.Text = "Tisch " & Tischnummer & vbCrLf & FormatNumber(TischTeilBetrag(0), 2)
        btn_TischTeil1.Text = "Tisch " & Tischnummer & "/1" & vbCrLf & FormatNumber(TischTeilBetrag(1), 2)
        btn_TischTeil2.Text = "Tisch " & Tischnummer & "/2" & vbCrLf & FormatNumber(TischTeilBetrag(2), 2)
        btn_TischTeil3.Text = "Tisch " & Tischnummer & "/3" & vbCrLf & FormatNumber(TischTeilBetrag(3), 2)
        btn_TischTeil4.Text = "Tisch " & Tischnummer & "/4" & vbCrLf & FormatNumber(TischTeilBetrag(4), 2)
        btn_TischTeil5.Text = "Tisch " & Tischnummer & "/5" & vbCrLf & FormatNumber(TischTeilBetrag(5), 2)
        btn_TischTeil6.Text = "Tisch " & Tischnummer & "/6" & vbCrLf & FormatNumber(TischTeilBetrag(6), 2)
        btn_TischTeil7.Text = "Tisch " & Tischnummer & "/7" & vbCrLf & FormatNumber(TischTeilBetrag(7), 2)
        btn_TischTeil8.Text = "Tisch " & Tischnummer & "/8" & vbCrLf & FormatNumber(TischTeilBetrag(8), 2)
        btn_TischTeil9.Text = "Tisch " & Tischnummer & "/9" & vbCrLf & FormatNumber(TischTeilBetrag(9), 2)
        btn_TischTeil10.Text = "Tisch " & Tischnummer & "/10" & vbCrLf & FormatNumber(TischTeilBetrag(10), 2)

        ' All buttons are reset to white on black first, so a highlight left over from an earlier
        ' call does not remain on a part that is no longer used.
        btn_TischTeil0.BackColor = Color.White
        btn_TischTeil0.ForeColor = Color.Black
        btn_TischTeil1.BackColor = Color.White
        btn_TischTeil1.ForeColor = Color.Black
        btn_TischTeil2.BackColor = Color.White
        btn_TischTeil2.ForeColor = Color.Black
        btn_TischTeil3.BackColor = Color.White
        btn_TischTeil3.ForeColor = Color.Black
        btn_TischTeil4.BackColor = Color.White
        btn_TischTeil4.ForeColor = Color.Black
        btn_TischTeil5.BackColor = Color.White
        btn_TischTeil5.ForeColor = Color.Black
        btn_TischTeil6.BackColor = Color.White
        btn_TischTeil6.ForeColor = Color.Black
        btn_TischTeil7.BackColor = Color.White
        btn_TischTeil7.ForeColor = Color.Black
        btn_TischTeil8.BackColor = Color.White
        btn_TischTeil8.ForeColor = Color.Black
        btn_TischTeil9.BackColor = Color.White
        btn_TischTeil9.ForeColor = Color.Black
        btn_TischTeil10.BackColor = Color.White
        btn_TischTeil10.ForeColor = Color.Black

        ' Used parts get a dark grey background with white text. Sub-tables 1 to 10 are
        ' highlighted even when their sum is zero, because only index 0 is cleared by the zero
        ' check above.
        If TischTeilBelegt(0) = True Then
            btn_TischTeil0.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil0.ForeColor = Color.White
        End If
        If TischTeilBelegt(1) = True Then
            btn_TischTeil1.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil1.ForeColor = Color.White
        End If
        If TischTeilBelegt(2) = True Then
            btn_TischTeil2.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil2.ForeColor = Color.White
        End If
        If TischTeilBelegt(3) = True Then
            btn_TischTeil3.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil3.ForeColor = Color.White
        End If
        If TischTeilBelegt(4) = True Then
            btn_TischTeil4.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil4.ForeColor = Color.White
        End If
        If TischTeilBelegt(5) = True Then
            btn_TischTeil5.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil5.ForeColor = Color.White
        End If
        If TischTeilBelegt(6) = True Then
            btn_TischTeil6.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil6.ForeColor = Color.White
        End If
        If TischTeilBelegt(7) = True Then
            btn_TischTeil7.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil7.ForeColor = Color.White
        End If
        If TischTeilBelegt(8) = True Then
            btn_TischTeil8.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil8.ForeColor = Color.White
        End If
        If TischTeilBelegt(9) = True Then
            btn_TischTeil9.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil9.ForeColor = Color.White
        End If
        If TischTeilBelegt(10) = True Then
            btn_TischTeil10.BackColor = Color.FromArgb(64, 64, 64)
            btn_TischTeil10.ForeColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Handles the cancel button and all 11 part buttons; the sender's Tag decides which case
    ''' applies.
    ''' </summary>
    Private Sub btn_TischTeilAbbrechen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_TischTeilAbbrechen.Click, btn_TischTeil10.Click, btn_TischTeil9.Click, btn_TischTeil8.Click, btn_TischTeil7.Click, btn_TischTeil6.Click, btn_TischTeil5.Click, btn_TischTeil4.Click, btn_TischTeil3.Click, btn_TischTeil2.Click, btn_TischTeil1.Click, btn_TischTeil0.Click
        ' A Tag of 11 clears the split: the active sub-table goes back to 0 and the full table is
        ' shown.
        If CInt(sender.tag) = 11 Then
            Panel_TischTeilung.Visible = False ' das Panel für die Tischteilung verbergen
            TischTeilungsFlag = 0
            ZeigeKompletteTischteilung = True ' in der Funktion ZeigeTischDatenLinksOben() wird ein Unterscheid gemacht, ob der Text "Tisch" oder "Untertisch" angezeigt wird. Wenn ZeigeKompletteTischteilung true ist, wird nur abgefragt, ob die Beträge von einem Tisch ungleich Null sind
        Else
            ' The Tag value is copied as is into TischTeilungsFlag, which the booking functions
            ' below write into Untertisch.
            TischTeilungsFlag = sender.tag ' der angeklickte Untertisch wird in die globale Aktiv-Variable geschrieben
            Panel_TischTeilung.Visible = False ' das Panel für die Tischteilung verbergen
            ' Marks the table in Tischliste as split once any part is chosen. Cancelling does not
            ' reset this flag.
            Tischliste(Tischnummer).MultiTisch = True
            ZeigeKompletteTischteilung = False ' nur der angeklickte Tisch soll angezeigt werden 
        End If
        ' Both flags must be set before these refresh calls, because ZeigeTischDatenLinksOben
        ' reads ZeigeKompletteTischteilung.
        ZeigeTischDatenLinksOben()
        ZeigeArtikelListe()
        ' The three areas are re-enabled unconditionally, which also covers the case where
        ' TischTeilungAnzeigen left them enabled.
        Panel_Bereich0.Enabled = True
        Panel_Bereich2.Enabled = True ' die Funktionstasten-Leiste wieder reaktivieren
        ListView_Buchung.Enabled = True
    End Sub
    ''' <summary>
    ''' Enter commits the individual text of the last booked row and closes the modify panel. Escape
    ''' discards the edits by reloading the stored text.
    ''' </summary>
    Private Sub TextBox_Individuell_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Individuell.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Return
                VerbergeOnScreenTastatur()
                ' On Enter the text is stored unfiltered. The LostFocus handler stores it through
                ' EntferneSonderzeichen instead.
                TischArtikelListe(LetzteBuchungsPosition).Zusatztext = TextBox_Individuell.Text
                Panel_modifizieren.Visible = False
                ZeigeArtikelListe()
            Case Keys.Escape
                TextBox_Individuell.Text = TischArtikelListe(LetzteBuchungsPosition).Zusatztext
        End Select
    End Sub
    Private Sub TextBox_Individuell_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Individuell.LostFocus
        ' Every focus loss overwrites Zusatztext of the row at LetzteBuchungsPosition with the
        ' filtered text, even if the user has not pressed Enter.
        TischArtikelListe(LetzteBuchungsPosition).Zusatztext = EntferneSonderzeichen(TextBox_Individuell.Text)
    End Sub
    Private Sub TextBox_Individuell_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBox_Individuell.MouseClick
    End Sub
    ''' <summary>
    ''' Books a point redemption as a negative line in the first free row and returns that row's
    ''' index.
    ''' </summary>
    Public Function PunkteEinloesen(PunkteAnzahl As Double) As Integer
        ' If no row in 1 to 1000 has an empty Artikelnummer, row 1000 is used and its previous
        ' contents are overwritten.
        AktuelleBuchungsPosition = 1000 ' im Falle das die Liste random voll ist 
        For i As Integer = 1 To 1000 ' es wird geprüft, welche noch freie Zeile frei ist. 
            ' A row counts as free only when its Artikelnummer is the empty string.
            If TischArtikelListe(i).Artikelnummer = "" Then ' die erste Freie Zeile wird als Variable benutzt 
                AktuelleBuchungsPosition = i ' um dort den bestellten Artikel hin zu speichern 
                Exit For
            End If
        Next
        TischArtikelListe(AktuelleBuchungsPosition).Artikelnummer = "KKPUNKT"
        TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung = "Punkte Einlösung"
        TischArtikelListe(AktuelleBuchungsPosition).NormalBezeichnung = "Punkte Einlösung"
        TischArtikelListe(AktuelleBuchungsPosition).Artikelgruppe = "Punkte"
        TischArtikelListe(AktuelleBuchungsPosition).Steuer = My.Settings.SteuersatzFuerPunkte
        ' Price per point is one euro divided by the points per euro. Example: with 10 points per
        ' euro each point is worth 0.10.
        TischArtikelListe(AktuelleBuchungsPosition).Preis = 1 / KundenInfo.EinEuroProXPunkte
        TischArtikelListe(AktuelleBuchungsPosition).Normalpreis = 1 / KundenInfo.EinEuroProXPunkte
        TischArtikelListe(AktuelleBuchungsPosition).Normalsteuer = My.Settings.SteuersatzFuerPunkte
        ' The quantity is the negated point count. Example: 150 points at 0.10 gives a line total
        ' of -15.00, which reduces the table or sub-table sum.
        TischArtikelListe(AktuelleBuchungsPosition).Menge = PunkteAnzahl * -1
        TischArtikelListe(AktuelleBuchungsPosition).Drucker1 = ""
        TischArtikelListe(AktuelleBuchungsPosition).Drucker2 = ""
        TischArtikelListe(AktuelleBuchungsPosition).InterneSubID = -1
        TischArtikelListe(AktuelleBuchungsPosition).InterneID = AktuelleBuchungsPosition
        TischArtikelListe(AktuelleBuchungsPosition).Speisenfolge = ""
        ' The row belongs to the active sub-table, or to 0 when no split is active.
        TischArtikelListe(AktuelleBuchungsPosition).Untertisch = TischTeilungsFlag
        Return AktuelleBuchungsPosition
    End Function
    ''' <summary>
    ''' Books a customer-card top-up or payout as a single row in the first free slot and returns
    ''' its index. The slot search and fallback to row 1000 work as in PunkteEinloesen.
    ''' </summary>
    Public Function BucheKundenKartenAufladung(LadeSumme As Double, Aufladen As Boolean) As Integer
        Dim i As Integer
        Dim BuchenBoolean As Boolean
        BuchenBoolean = True

        AktuelleBuchungsPosition = 1000 ' im Falle das die Liste random voll ist 
        For i = 1 To 1000 ' es wird geprüft, welche noch freie Zeile frei ist. 
            If TischArtikelListe(i).Artikelnummer = "" Then ' die erste Freie Zeile wird als Variable benutzt 
                AktuelleBuchungsPosition = i ' um dort den bestellten Artikel hin zu speichern 
                Exit For
            End If
        Next

        ' BuchenBoolean is always True, so the two cases cover both values of Aufladen. Only the
        ' description text differs between top-up and payout.
        Select Case Aufladen
            Case False
                TischArtikelListe(AktuelleBuchungsPosition).Artikelnummer = "KKSUM"
                TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung = "Kundenkarte Auszahlung"
                TischArtikelListe(AktuelleBuchungsPosition).NormalBezeichnung = "Kundenkarte Auszahlung"
            Case BuchenBoolean
                TischArtikelListe(AktuelleBuchungsPosition).Artikelnummer = "KKSUM"
                TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung = "Kundenkarte Aufladung"
                TischArtikelListe(AktuelleBuchungsPosition).NormalBezeichnung = "Kundenkarte Aufladung"
        End Select
        TischArtikelListe(AktuelleBuchungsPosition).Artikelgruppe = "Kundenkarte"
        ' LadeSumme is used unchanged as the price in both directions. With Menge 1 the line total
        ' equals LadeSumme.
        TischArtikelListe(AktuelleBuchungsPosition).Preis = LadeSumme
        TischArtikelListe(AktuelleBuchungsPosition).Normalpreis = LadeSumme
        TischArtikelListe(AktuelleBuchungsPosition).Steuer = My.Settings.SteuersatzFuerAufladung
        TischArtikelListe(AktuelleBuchungsPosition).Normalsteuer = My.Settings.SteuersatzFuerAufladung
        TischArtikelListe(AktuelleBuchungsPosition).Menge = 1
        TischArtikelListe(AktuelleBuchungsPosition).Drucker1 = ""
        TischArtikelListe(AktuelleBuchungsPosition).Drucker2 = ""
        TischArtikelListe(AktuelleBuchungsPosition).InterneSubID = -1
        TischArtikelListe(AktuelleBuchungsPosition).InterneID = AktuelleBuchungsPosition
        TischArtikelListe(AktuelleBuchungsPosition).Speisenfolge = ""
        ' As with points, the row is assigned to the active sub-table, so it appears in that
        ' part's sum in TischTeilungAnzeigen.
        TischArtikelListe(AktuelleBuchungsPosition).Untertisch = TischTeilungsFlag

        Return AktuelleBuchungsPosition
    End Function
End Class
