' Shows and handles orders that arrive from an online ordering platform. The selected order's
' items, delivery or pickup details, payment and customer data are written into three list views,
' and the buttons act on the order at index AktuelleMergePortOrder: print an order slip, archive
' it without an invoice, invoice it as cash, card or platform payment, or reject it. The invoice
' buttons are blocked for orders whose UUID is listed in a file of processed orders in the data
' directory. Each user action switches Timer_Mergeport off and on again, so the automatic reload
' of today's open orders waits a full interval. A calendar switches the view to an archive day,
' which can be loaded page by page through GlobalStartKey and the "more" button.
Option Compare Text

Imports IDEAL.VpeProfessional
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.IO
Imports QuavoTra.mdl_AllgemeineFunktionen
Imports QuavoTra.mdl_Hauptmodul

Imports Microsoft.Win32
Imports QuavoTra.mdl_tse_connector
Imports QuavoTra.mdl_swissbit
Imports QuavoTra.MDL_MergePortOrder
Imports System.Drawing.Text
Imports System.Threading
Imports System.Drawing.Imaging
Imports QuavoTra.frm_hauptform_Init

Partial Public Class frm_hauptform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zeigt die Daten eines auf der Plattform eingegangenen Auftrags an
    ''' </summary>
    ''' <param name="OrderIndex">Index der aktuellen Bestellung</param>
    Public Sub ZeigeAktuelleMergePortOrder(OrderIndex As Integer)
        Dim i As Integer
        ' Set when the order's UUID is already in the processed list; it later adds a trailing "#"
        ' to the payment row label.
        Dim IsRechnungGeblockt As Boolean = False

        ' Each line of this file is compared with an order UUID; a match means the order already
        ' has an invoice.
        Dim datei As String = IO.Path.Combine(FlexX_Datenverzeichnis, "onlineorderinvoices.bfp")

        'Liste neu einlesen
        VerarbeiteteBestellungen.Clear()
        ' The file is read again on every call, so entries written since the last display are
        ' seen; if it does not exist the list stays empty and all invoice buttons are enabled.
        If IO.File.Exists(datei) Then
            Dim Zeilen As String() = IO.File.ReadAllLines(datei)

            For Each Zeile As String In Zeilen
                VerarbeiteteBestellungen.Add(Zeile)
            Next
        End If

        ' All three invoice buttons are switched together, so a blocked order cannot be invoiced a
        ' second time with any payment method.
        If VerarbeiteteBestellungen.Contains(Mergeport_Orders(OrderIndex).UUID) Then
            IsRechnungGeblockt = True
            Button_MergePortRechnung_Bar.Enabled = False
            Button_MergePortRechnung_Karte.Enabled = False
            Button_MergePortRechnung_Plattform.Enabled = False
        Else
            Button_MergePortRechnung_Bar.Enabled = True
            Button_MergePortRechnung_Karte.Enabled = True
            Button_MergePortRechnung_Plattform.Enabled = True
        End If

        'Bestellübersich
        'Bestellung listview setup
        With ListView_MergePort_Bestelluebersicht
            ' Clear removes the columns as well as the items, so the columns must be added again
            ' on every call.
            .Clear()
            .Columns.Add("Menge", 50, HorizontalAlignment.Left)
            .Columns.Add("Artikel", 213, HorizontalAlignment.Left)
            .Columns.Add("Einzel", 80, HorizontalAlignment.Right)
            .Columns.Add("Gesamt", 90, HorizontalAlignment.Right)
        End With

        ' The item array has a fixed 500 slots per order; a slot with an empty article name is
        ' treated as unused and skipped wherever it sits, not only at the end.
        For i = 0 To 499
            If Not Mergeport_Items(OrderIndex, i).Artikelbezeichnung = "" Then

                ' The quantity is shown with a suffix, e.g. 2 gives "2x". The line total is
                ' computed here as quantity times unit price, e.g. 2 × 4.50 shows as 9.00 with two
                ' decimals in the current culture's number format.
                With ListView_MergePort_Bestelluebersicht.Items.Add(Mergeport_Items(OrderIndex, i).Menge.ToString + "x")
                    .UseItemStyleForSubItems = False

                    .SubItems.Add(Mergeport_Items(OrderIndex, i).Artikelbezeichnung)
                    .SubItems.Add("€ " & FormatNumber(Mergeport_Items(OrderIndex, i).Einzelpreis, 2))
                    .SubItems.Add("€ " & FormatNumber(Mergeport_Items(OrderIndex, i).Menge * Mergeport_Items(OrderIndex, i).Einzelpreis, 2))
                End With
            End If

        Next

        ' A tip row is added only when the tip is non-zero. The order's amount is not recomputed
        ' from the rows.
        If Not Mergeport_Orders(OrderIndex).Trinkgeld = 0 Then
            With ListView_MergePort_Bestelluebersicht.Items.Add("")
                .UseItemStyleForSubItems = False

                .SubItems.Add("Trinkgeld")
                .SubItems.Add("")
                .SubItems.Add("€ " & FormatNumber(Mergeport_Orders(OrderIndex).Trinkgeld, 2))

                .SubItems(1).ForeColor = Color.Green
                .SubItems(3).ForeColor = Color.Green
            End With
        End If

        'Endsumme einfügen
        With ListView_MergePort_Bestelluebersicht.Items.Add("")
            ' Must be False on every row that colours or styles single subitems, otherwise the
            ' item's own style overrides those settings.
            .UseItemStyleForSubItems = False

            ' The order note is placed in the article column of the total row and coloured
            ' orange-red there.
            .SubItems.Add(Mergeport_Orders(OrderIndex).Hinweis)
            .SubItems.Add("Gesamt")
            .SubItems.Add("€ " & FormatNumber(Mergeport_Orders(OrderIndex).Zahlsumme, 2))

            .SubItems(1).ForeColor = Color.OrangeRed
            .SubItems(2).Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Bold)
            .SubItems(3).Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Bold)
        End With

        'data connect
        Label_MergePortBestellNummer.Text = "Bestellung #" & Mergeport_Orders(OrderIndex).OrderID

        With ListView_MergePort_Bestellung
            .Clear()
            .Columns.Add("Bezeichnung", 200, HorizontalAlignment.Left)
            .Columns.Add("Wert", 234, HorizontalAlignment.Right)
        End With

        With ListView_MergePort_Bestellung.Items.Add("Bestellzeit")
            .UseItemStyleForSubItems = False

            .SubItems.Add(Format(Mergeport_Orders(OrderIndex).Bestelldatum, "dd.MM.yyyy - HH:mm:ss"))
        End With

        Dim IsAbholung As String = ""

        ' There are three cases. Delivered with a non-zero tableId is table service. Delivered
        ' with tableId 0 is a real delivery showing Lieferdatum. Not delivered is pickup showing
        ' Abholdatum. IsAbholung keeps the case's word for the payment row further down.
        Select Case Mergeport_Orders(OrderIndex).WirdGeliefert
            Case True
                'Wird geliefert
                If Not Mergeport_Orders(OrderIndex).tableId = 0 Then
                    'Wird  gebracht
                    IsAbholung = "TISCH"
                    With ListView_MergePort_Bestellung.Items.Add("Tischbedienung")
                        .UseItemStyleForSubItems = False

                        .SubItems.Add("Tisch " & Mergeport_Orders(OrderIndex).tableId.ToString)

                        .SubItems(0).BackColor = Color.DeepSkyBlue
                        .SubItems(0).ForeColor = Color.White
                    End With
                Else
                    'Echt ne Lieferung
                    IsAbholung = "LIEFERUNG"
                    With ListView_MergePort_Bestellung.Items.Add("Lieferung")
                        .UseItemStyleForSubItems = False

                        .SubItems.Add(Format(Mergeport_Orders(OrderIndex).Lieferdatum, "dd.MM.yyyy - HH:mm"))
                        .SubItems(0).BackColor = Color.OrangeRed
                        .SubItems(0).ForeColor = Color.White
                    End With
                End If
            Case False
                'Abholung
                IsAbholung = "ABHOLUNG"
                With ListView_MergePort_Bestellung.Items.Add("Abholung")
                    .UseItemStyleForSubItems = False

                    .SubItems.Add(Format(Mergeport_Orders(OrderIndex).Abholdatum, "dd.MM.yyyy - HH:mm"))
                    .SubItems(0).BackColor = Color.GreenYellow
                End With
        End Select

        With ListView_MergePort_Bestellung.Items.Add("Plattform")
            .UseItemStyleForSubItems = False

            .SubItems.Add(Mergeport_Orders(OrderIndex).providerName)
        End With

        'Zahlungsmittel
        With ListView_MergePort_Bestellung.Items.Add("Zahlungsmittel")
            .UseItemStyleForSubItems = False

            .SubItems.Add(Mergeport_PaymentInfo(OrderIndex).paymentType & "/" & Mergeport_PaymentInfo(OrderIndex).brand)
        End With

        ' All three buttons are reset to white first, so only the highlight for the current order
        ' remains.
        Button_MergePortRechnung_Bar.BackColor = Color.White
        Button_MergePortRechnung_Karte.BackColor = Color.White
        Button_MergePortRechnung_Plattform.BackColor = Color.White

        ' Highlights the button that matches the transmitted payment. Pay on delivery with CASH
        ' marks the cash button, any other pay-on-delivery type marks the card button, and prepaid
        ' marks the platform button. With Option Compare Text, "cash" in any letter case matches
        ' too.
        If Mergeport_PaymentInfo(OrderIndex).payOnDelivery = True Then
            If Mergeport_PaymentInfo(OrderIndex).paymentType = "CASH" Then
                'Barzahlung
                Button_MergePortRechnung_Bar.BackColor = Color.GreenYellow
            Else
                'Kartenzahlung
                Button_MergePortRechnung_Karte.BackColor = Color.GreenYellow
            End If
        Else
            'Bereits bezahlt
            Button_MergePortRechnung_Plattform.BackColor = Color.GreenYellow
        End If

        'Zahlungsart
        Dim IsZahlung As String = ""

        ' The label is either "BEREITS BEZAHLT" or "BEZAHLUNG BEI " plus the case word, e.g.
        ' "BEZAHLUNG BEI LIEFERUNG". A blocked invoice appends "#", e.g. "BEREITS BEZAHLT#".
        If Mergeport_PaymentInfo(OrderIndex).payOnDelivery = False Then
            IsZahlung = "BEREITS BEZAHLT"
            If IsRechnungGeblockt = True Then IsZahlung &= "#"

            With ListView_MergePort_Bestellung.Items.Add(IsZahlung)
                .UseItemStyleForSubItems = False

                .SubItems.Add("€ " & FormatNumber(Mergeport_Orders(OrderIndex).Zahlsumme, 2))
                .SubItems(1).ForeColor = Color.Green
                .SubItems(1).Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Bold)
            End With

        ElseIf Mergeport_PaymentInfo(OrderIndex).payOnDelivery = True Then
            IsZahlung = "BEZAHLUNG BEI " & IsAbholung
            If IsRechnungGeblockt = True Then IsZahlung &= "#"

            With ListView_MergePort_Bestellung.Items.Add(IsZahlung)
                .UseItemStyleForSubItems = False

                .SubItems.Add("€ " & FormatNumber(Mergeport_Orders(OrderIndex).Zahlsumme, 2))
                .SubItems(1).ForeColor = Color.OrangeRed
                .SubItems(1).Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Bold)
            End With
        End If

        'Kundenadresse
        With ListView_MergePort_Kunde

            .Clear()
            .Columns.Add("Bezeichnung", 100, HorizontalAlignment.Left)
            .Columns.Add("Wert", 334, HorizontalAlignment.Right)
        End With

        With ListView_MergePort_Kunde.Items.Add("Name")
            .UseItemStyleForSubItems = False

            ' Trim removes the outer spaces left when first name or company are empty. A gap in
            ' the middle, such as an empty last name, still leaves two spaces inside.
            .SubItems.Add(Trim(Mergeport_Orders(OrderIndex).Vorname & " " & Mergeport_Orders(OrderIndex).Nachname & " " & Mergeport_Orders(OrderIndex).Firma))

        End With

        With ListView_MergePort_Kunde.Items.Add("Telefon")
            .UseItemStyleForSubItems = False

            .SubItems.Add(Mergeport_Orders(OrderIndex).Telefon)
        End With

        With ListView_MergePort_Kunde.Items.Add("Email")
            .UseItemStyleForSubItems = False

            .SubItems.Add(Mergeport_Orders(OrderIndex).Email)
        End With

        With ListView_MergePort_Kunde.Items.Add("Kommentar")
            .UseItemStyleForSubItems = False

            .SubItems.Add(Mergeport_Orders(OrderIndex).Lieferhinweis)
            .SubItems(1).ForeColor = Color.OrangeRed
        End With

        With ListView_MergePort_Kunde.Items.Add("Adresse")
            .UseItemStyleForSubItems = False

            .SubItems.Add(Mergeport_Orders(OrderIndex).Strasse & " " & Mergeport_Orders(OrderIndex).Hausnummer)
        End With

        With ListView_MergePort_Kunde.Items.Add("Stadt")
            .UseItemStyleForSubItems = False

            .SubItems.Add(Mergeport_Orders(OrderIndex).PLZ & " " & Mergeport_Orders(OrderIndex).Ort)
        End With

        If Mergeport_Orders(OrderIndex).WirdGeliefert Then

        End If

    End Sub

    Private Sub Button_MergePortInfobeleg_Click(sender As Object, e As EventArgs) Handles Button_MergePortBestellzettel.Click
        ' Nothing to act on while the list of open orders is empty; every action handler below
        ' starts with the same check.
        If ListView_MergePort_Offen.Items.Count = 0 Then Exit Sub

        ' Turning the WinForms timer off and on again restarts its interval, so an automatic
        ' reload does not fire right after the user acts.
        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True
        Call DruckeMergePortBestellZettel(AktuelleMergePortOrder, My.Settings.MergePortBestellZetteldrucker)
    End Sub

    Private Sub Button_MergePortArchivieren_Click(sender As Object, e As EventArgs) Handles Button_MergePortArchivieren.Click
        If ListView_MergePort_Offen.Items.Count = 0 Then Exit Sub
        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True

        ' Archiving happens only after the user confirms with Yes.
        Dim Abfrage As DialogResult = MessageboxSelf("Die Bestellung " & Mergeport_Orders(AktuelleMergePortOrder).OrderID & " wirklich ohne eine Rechnung archivieren?" & vbNewLine &
                                    "Beachten Sie die Rechnungslegungspflichten Ihres Landes.", "Bestellung archivieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Abfrage = DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Panel_Progressbar.Visible = True
        BODrawProgress(Panel_Progressbar, 10)

        ' Reports the order as accepted with a time of now plus the configured delay plus
        ' MergePortZeitPlus minutes, minus 120 minutes. For example, a delay of 20 and 10 extra
        ' minutes give now minus 90 minutes.
        Set_Mergeport_OrderState_V2(Mergeport_Orders(AktuelleMergePortOrder).UUID, "acceptedByPOS", Now.AddMinutes(My.Settings.MergePortVerzoegerung + MergePortZeitPlus).AddMinutes(-120))

        ' Draws the progress bar in 27 steps from 11 to 89 with a short wait each, then the list
        ' is reloaded.
        For i = 11 To 90 Step 3
            BODrawProgress(Panel_Progressbar, i)
            Warte(0.05)
        Next

        ' Reloads today's open orders through the same handler as the button, which also clears
        ' the detail views.
        Call Button_MergePort_HeuteOffen_Click(sender, e)

        BODrawProgress(Panel_Progressbar, 99)

        ' The extra minutes apply to one order only; they are reset after use and their button
        ' display is refreshed.
        MergePortZeitPlus = 0
        ShowMergePortZeitPlusButton()

        Panel_Progressbar.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button_MergePortRechnung_Click(sender As Object, e As EventArgs) Handles Button_MergePortRechnung_Bar.Click
        'bar annehmen
        If ListView_MergePort_Offen.Items.Count = 0 Then Exit Sub
        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True

        ' Confirmation is asked only when the platform sent a type other than CASH; a matching
        ' type invoices at once.
        If Not Mergeport_PaymentInfo(AktuelleMergePortOrder).paymentType = "CASH" Then
            Dim Abfrage As DialogResult = MessageboxSelf("Die Bestellung " & Mergeport_Orders(AktuelleMergePortOrder).OrderID & " wirklich mit einer anderen Zahlart abschließen?" & vbNewLine &
                                                            "Von der Bestellplattform wurde die Zahlart '" & Mergeport_PaymentInfo(AktuelleMergePortOrder).paymentType & "' übermittelt.", "Andere Zahlart verwenden?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Abfrage = DialogResult.No Then Exit Sub
        End If

        'Cash
        Call SchreibeMergePortRechnung(AktuelleMergePortOrder, My.Settings.MergePortZahlartCash)
        MergePortZeitPlus = 0
        ShowMergePortZeitPlusButton()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button_MergePortRechnung_Karte.Click
        'Karte annehmen
        If ListView_MergePort_Offen.Items.Count = 0 Then Exit Sub
        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True

        ' Same pattern as the cash button, but the expected type is CARD.
        If Not Mergeport_PaymentInfo(AktuelleMergePortOrder).paymentType = "CARD" Then
            Dim Abfrage As DialogResult = MessageboxSelf("Die Bestellung " & Mergeport_Orders(AktuelleMergePortOrder).OrderID & " wirklich mit einer anderen Zahlart abschließen?" & vbNewLine &
                                                            "Von der Bestellplattform wurde die Zahlart '" & Mergeport_PaymentInfo(AktuelleMergePortOrder).paymentType & "' übermittelt.", "Andere Zahlart verwenden?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Abfrage = DialogResult.No Then Exit Sub
        End If

        'Card
        Call SchreibeMergePortRechnung(AktuelleMergePortOrder, My.Settings.MergePortZahlartCard)
        MergePortZeitPlus = 0
        ShowMergePortZeitPlusButton()
    End Sub

    Private Sub Button_MergePortRechnung_Plattform_Click(sender As Object, e As EventArgs) Handles Button_MergePortRechnung_Plattform.Click
        If ListView_MergePort_Offen.Items.Count = 0 Then Exit Sub
        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True

        ' The platform button assumes prepayment, so it asks for confirmation only when the order
        ' is marked as pay on delivery.
        If Mergeport_PaymentInfo(AktuelleMergePortOrder).payOnDelivery Then
            Dim Abfrage As DialogResult = MessageboxSelf("Die Bestellung " & Mergeport_Orders(AktuelleMergePortOrder).OrderID & " wirklich mit einer anderen Zahlart abschließen?" & vbNewLine &
                                                            "Von der Bestellplattform wurde die Zahlart '" & Mergeport_PaymentInfo(AktuelleMergePortOrder).paymentType & "' übermittelt.", "Andere Zahlart verwenden?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Abfrage = DialogResult.No Then Exit Sub
        End If

        Call SchreibeMergePortRechnung(AktuelleMergePortOrder, My.Settings.MergePortZahlartPlattform)
        MergePortZeitPlus = 0
        ShowMergePortZeitPlusButton()
    End Sub

    Private Sub Button_MergePortAblehnen_Click(sender As Object, e As EventArgs) Handles Button_MergePortAblehnen.Click
        If ListView_MergePort_Offen.Items.Count = 0 Then Exit Sub
        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True

        Dim Abfrage As DialogResult = MessageboxSelf("Die Bestellung " & Mergeport_Orders(AktuelleMergePortOrder).OrderID & " wirklich stornieren?" & vbNewLine &
                                    "Beachten Sie die Bedingungen der Bestellplattformen.", "Bestellung stornieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Abfrage = DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Panel_Progressbar.Visible = True
        BODrawProgress(Panel_Progressbar, 10)

        ' The rejection is sent without a time. Unlike archiving, MergePortZeitPlus is not reset
        ' here.
        Set_Mergeport_OrderState_V2(Mergeport_Orders(AktuelleMergePortOrder).UUID, "rejectedByPOS", Nothing)

        For i = 11 To 90 Step 3
            BODrawProgress(Panel_Progressbar, i)
            Warte(0.05)
        Next

        Call Button_MergePort_HeuteOffen_Click(sender, e)

        BODrawProgress(Panel_Progressbar, 99)

        Panel_Progressbar.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button_MergePort_Archiv_Click(sender As Object, e As EventArgs) Handles Button_MergePort_Archiv.Click
        ' The button toggles the calendar; a second click only hides it.
        If MonthCalendar1.Visible = True Then
            MonthCalendar1.Visible = False
            Exit Sub
        End If

        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True

        ' Formatting now as "dd.MM.yyyy 00:00:01" and parsing it back gives today at one second
        ' past midnight. Parsing depends on the current culture accepting that date order.
        MonthCalendar1.SelectionStart = Date.Parse(Now.ToString("dd.MM.yyyy 00:00:01"))
        MonthCalendar1.Visible = True
    End Sub

    Private Sub Button_MergePort_HeuteOffen_Click(sender As Object, e As EventArgs) Handles Button_MergePort_HeuteOffen.Click
        'Offene heute
        GlobalStartKey = ""
        Button_MergePortMehr.Visible = False

        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True
        ' Archive and reject are enabled only in the today view; the archive view disables them
        ' again.
        Button_MergePortArchivieren.Enabled = True
        Button_MergePortAblehnen.Enabled = True

        ListView_MergePort_Offen.Items.Clear()
        ListView_MergePort_Bestellung.Items.Clear()
        ListView_MergePort_Kunde.Items.Clear()
        ListView_MergePort_Bestelluebersicht.Items.Clear()

        ' False with no date loads today's open orders. GlobalAnzahlMergePortBestellungen is read
        ' after this call for the heading.
        MergePort_HoleAlleBestellungen(False, Nothing)

        'Beschriftung anpassen:
        Label_ArtDerMergePortBestellungen.Text = "Offene Bestellungen heute (" & GlobalAnzahlMergePortBestellungen.ToString & ")"
    End Sub

    Private Sub MonthCalendar1_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged

    End Sub

    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        MonthCalendar1.Visible = False
        Me.Cursor = Cursors.WaitCursor

        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True
        ListView_MergePort_Offen.Items.Clear()
        ListView_MergePort_Bestellung.Items.Clear()
        ListView_MergePort_Kunde.Items.Clear()
        ListView_MergePort_Bestelluebersicht.Items.Clear()
        GlobalStartKey = ""
        Button_MergePortMehr.Visible = False

        ' Loads the archive for the selected day; the count and paging key are read after this
        ' call returns.
        Call MergePort_HoleAlleBestellungen(True, MonthCalendar1.SelectionStart)

        ' Archive and reject are disabled after the load, because the archive view shows past
        ' orders.
        Button_MergePortArchivieren.Enabled = False
        Button_MergePortAblehnen.Enabled = False

        ' The heading starting with "Bestellarchiv" is what the timer tick uses to recognise the
        ' archive view.
        Label_ArtDerMergePortBestellungen.Text = "Bestellarchiv " & MonthCalendar1.SelectionStart.ToString("dd.MM.yyy") & " (" & GlobalAnzahlMergePortBestellungen.ToString & ")"

        ' A non-empty GlobalStartKey after the load is taken as further results being available,
        ' so the "more" button is shown.
        If Not GlobalStartKey = "" Then Button_MergePortMehr.Visible = True Else Button_MergePortMehr.Visible = False
    End Sub

    Private Sub Timer_Mergeport_Tick(sender As Object, e As EventArgs) Handles Timer_Mergeport.Tick
        ' While the panel shows an archive day, the tick does nothing, so the archive list is not
        ' replaced by today's orders. The timer keeps running.
        If Panel_Mergeport.Visible And Label_ArtDerMergePortBestellungen.Text.StartsWith("Bestellarchiv") Then Exit Sub

        ' The timer is stopped during the reload and started again afterwards, so the next
        ' interval counts from the end of the reload.
        Timer_Mergeport.Stop()

        ' With the panel visible, the whole view is rebuilt. With it hidden, the orders are only
        ' fetched.
        If Panel_Mergeport.Visible Then
            Call Button_MergePort_HeuteOffen_Click(sender, e)
        Else
            Call MergePort_HoleAlleBestellungen(False, Nothing)
        End If
        Timer_Mergeport.Start()

    End Sub

    Private Sub Label_MergePortOrderAnzahl_Click(sender As Object, e As EventArgs) Handles Label_MergePortOrderAnzahl.Click
        ' A click on the count label is handled like a click on the picture box.
        Call PictureBox_MergePort_Click(sender, e)
    End Sub

    Private Sub Button_MergePortMehr_Click(sender As Object, e As EventArgs) Handles Button_MergePortMehr.Click
        ' Loads the next page with the same archive flag as the last load and the currently
        ' selected calendar date.
        Call MergePort_HoleAlleBestellungen(GlobalLastArchivFlag, MonthCalendar1.SelectionStart)
    End Sub
End Class
