' Takes one online order from the in-memory order arrays and turns it into a billed table booking,
' and provides the small handlers around the online-order panel. SchreibeMergePortRechnung picks a
' free table and records the order's UUID in a file. It sets the order state with a time built
' from the configured delay plus MergePortZeitPlus, then builds TischArtikelListe from the order
' items matched against the loaded catalogue. After that it fills the table and customer records,
' persists them and bills through frm_buchen. The delay buttons change MergePortZeitPlus, which
' feeds that state time, and Option Compare Text makes every = and <> on strings here
' case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Printing
Imports System.Security.Cryptography
Imports System.Threading
Imports Bytescout
Imports DPUruNet
Imports IDEALSoftware.VpeProfessional
Imports Newtonsoft.Json
Partial Public Class frm_hauptform
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component list is released only on an explicit dispose, while the base dispose in
        ' Finally runs even if that throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Books an online order onto a free table, stores the customer, bills it with Zahlart and
    ''' confirms it to the platform. If no table is free it stops before the UUID is recorded, the
    ''' order confirmed or anything booked.
    ''' </summary>
    Public Sub SchreibeMergePortRechnung(OrderIndex As Integer, Zahlart As Integer)

        Tischnummer = 0
        ' Searches downward and stops at the first match, so the highest-numbered free table wins;
        ' table 0 is never chosen, which lets 0 act as "none found". A table is free only if it
        ' has a zero sum and is neither locked nor occupied, so with MaxTischAnzahlEver = 100 and
        ' tables 99 and 98 occupied, table 97 is taken.
        For tmpTisch = MaxTischAnzahlEver - 1 To 1 Step -1
            If Tischliste(tmpTisch).Summe = 0 And Tischliste(tmpTisch).Gesperrt = False And Tischliste(tmpTisch).belegt = False Then
                Tischnummer = tmpTisch
                Exit For
            End If
        Next
        If Tischnummer = 0 Then
            Panel_Progressbar.Visible = False
            Cursor = Cursors.Default
            MsgBox("Kein offener Tisch verfügbar!")
            Exit Sub
        End If

        'mach einen eintrag in die mergeport erledigt datei
        Dim AlleUUIDsDateiName As String = IO.Path.Combine(FlexX_Datenverzeichnis, "onlineorderinvoices.bfp")
        ' The file is read whole, the new UUID is put first and everything is written back, so the
        ' newest order is always the first line. A UUID already in the file is not filtered and
        ' would then appear twice.
        VerarbeiteteBestellungen.Clear()
        If File.Exists(AlleUUIDsDateiName) Then
            Dim Verarbeitet As String() = File.ReadAllLines(AlleUUIDsDateiName)
            For Each tmp In Verarbeitet
                VerarbeiteteBestellungen.Add(tmp)
            Next
        End If
        VerarbeiteteBestellungen.Insert(0, Mergeport_Orders(OrderIndex).UUID)
        Using writer As StreamWriter = New StreamWriter(AlleUUIDsDateiName)
            For Each VerarbeiteteBestellung In VerarbeiteteBestellungen
                writer.WriteLine(VerarbeiteteBestellung)
            Next

            writer.Flush()
            writer.Close()
        End Using
        Cursor = Cursors.WaitCursor
        Panel_Progressbar.Visible = True
        BODrawProgress(Panel_Progressbar, 5, Nothing, Nothing, 0, 0, "")


        ' The state time is now plus the configured delay plus MergePortZeitPlus, minus 120
        ' minutes. For example, a delay of 30 and an extra 10 give now + 40 − 120, which is 80
        ' minutes before now.
        Set_Mergeport_OrderState_V2(Mergeport_Orders(OrderIndex).UUID, "acceptedByPOS", Now.AddMinutes(My.Settings.MergePortVerzoegerung + MergePortZeitPlus).AddMinutes(-120))
        BODrawProgress(Panel_Progressbar, 10, Nothing, Nothing, 0, 0, "")

        LadeTischDatenbank(0)
        BODrawProgress(Panel_Progressbar, 15, Nothing, Nothing, 0, 0, "")
        ' The chosen table is locked while it is filled; the in-memory Gesperrt flag is set back
        ' to False on the table record below before it is written.
        SperreTischNummer(Tischnummer, True, "")
        BODrawProgress(Panel_Progressbar, 20, Nothing, Nothing, 0, 0, "")
        LadeTischInhalt(Tischnummer, False)
        LadeArtikelDatenbank(0, "")
        BODrawProgress(Panel_Progressbar, 25, Nothing, Nothing, 0, 0, "")
        Dim ArtikelOffset As Integer = 1
        Dim TischSumme As Double = 0
        Dim ArtikelIndex As Integer
        ' ReDim without Preserve starts TischArtikelListe empty with MaxArtikelAufTischEver + 1
        ' slots; slot 0 stays unused because ArtikelOffset starts at 1.
        ReDim TischArtikelListe(MaxArtikelAufTischEver)

        ' Walks item slots 0 to 500 of the order; a slot with neither number nor name is skipped,
        ' and each booked item takes the next ArtikelOffset.
        For i = 0 To 500
            ' An item that has a name but no number gets the placeholder number "xxx" so it is
            ' still booked and can then be matched by name.
            If Mergeport_Items(OrderIndex, i).Artikelnummer = "" And Mergeport_Items(OrderIndex, i).Artikelbezeichnung <> "" Then
                Mergeport_Items(OrderIndex, i).Artikelnummer = "xxx"
            End If
            If Mergeport_Items(OrderIndex, i).Artikelnummer <> "" Then
                TischArtikelListe(ArtikelOffset).Bezeichnung = Mergeport_Items(OrderIndex, i).Artikelbezeichnung
                TischArtikelListe(ArtikelOffset).Artikelnummer = Mergeport_Items(OrderIndex, i).Artikelnummer
                TischArtikelListe(ArtikelOffset).Menge = Mergeport_Items(OrderIndex, i).Menge
                TischArtikelListe(ArtikelOffset).Preis = Mergeport_Items(OrderIndex, i).Einzelpreis
                ' The table sum uses the order's unit price, not the catalogue price, e.g.
                ' quantity 2 at 4.50 adds 9.00.
                TischSumme += (TischArtikelListe(ArtikelOffset).Preis * TischArtikelListe(ArtikelOffset).Menge)
                ArtikelIndex = 0
                For tmpArtikel = 1 To MaxArtikelAnzahlLoaded - 1
                    ' Matching by number comes first and ignores case because of Option Compare
                    ' Text; only if that finds nothing is the name compared, and a catalogue entry
                    ' with an empty number or name never matches.
                    If (Artikelliste(tmpArtikel).Artikelnummer = Mergeport_Items(OrderIndex, i).Artikelnummer And Artikelliste(tmpArtikel).Artikelnummer <> "") Then
                        ArtikelIndex = tmpArtikel
                        Exit For
                    End If
                Next
                If ArtikelIndex = 0 Then
                    For tmpArtikel = 1 To MaxArtikelAnzahlLoaded - 1
                        If (Artikelliste(tmpArtikel).Artikelbezeichnung.ToUpper = Mergeport_Items(OrderIndex, i).Artikelbezeichnung.ToUpper And Artikelliste(tmpArtikel).Artikelbezeichnung <> "") Then
                            ArtikelIndex = tmpArtikel
                            Exit For
                        End If
                    Next
                End If
                ' Unmatched items keep the order's name and price and take the tax rate from
                ' settings, with no printers and no purchase price.
                If ArtikelIndex = 0 Then
                    TischArtikelListe(ArtikelOffset).Steuer = My.Settings.MergePortArtikelSteuersatz
                    TischArtikelListe(ArtikelOffset).Artikelgruppe = "unbekannt"
                    TischArtikelListe(ArtikelOffset).Normalpreis = TischArtikelListe(ArtikelOffset).Preis
                    TischArtikelListe(ArtikelOffset).Einkaufspreis = 0
                    TischArtikelListe(ArtikelOffset).Drucker1 = ""
                    TischArtikelListe(ArtikelOffset).Drucker2 = ""
                Else
                    ' On a match the catalogue's number, name, tax, group and printers replace the
                    ' order's data, but Preis stays the order's unit price while Normalpreis is
                    ' the catalogue Preis1.
                    TischArtikelListe(ArtikelOffset).Artikelnummer = Artikelliste(ArtikelIndex).Artikelnummer
                    TischArtikelListe(ArtikelOffset).Steuer = Artikelliste(ArtikelIndex).Steuer1
                    TischArtikelListe(ArtikelOffset).Artikelgruppe = Artikelliste(ArtikelIndex).Artikelgruppe
                    TischArtikelListe(ArtikelOffset).Normalpreis = Artikelliste(ArtikelIndex).Preis1
                    TischArtikelListe(ArtikelOffset).Einkaufspreis = Artikelliste(ArtikelIndex).EK
                    TischArtikelListe(ArtikelOffset).Bezeichnung = Artikelliste(ArtikelIndex).Artikelbezeichnung
                    TischArtikelListe(ArtikelOffset).Zusatztext = Artikelliste(ArtikelIndex).Zusatztext
                    TischArtikelListe(ArtikelOffset).Drucker1 = Artikelliste(ArtikelIndex).Bondrucker1
                    TischArtikelListe(ArtikelOffset).Drucker2 = Artikelliste(ArtikelIndex).Bondrucker2
                End If
                ' With internal receipts enabled nothing counts as already booked, otherwise the
                ' whole quantity is marked booked.
                If My.Settings.MergePortDruckeInterneBelege = True Then
                    TischArtikelListe(ArtikelOffset).MengeSchonGebucht = 0
                Else
                    TischArtikelListe(ArtikelOffset).MengeSchonGebucht = TischArtikelListe(ArtikelOffset).Menge
                End If
                ' Runs for every item, so the catalogue Zusatztext copied above is cleared as
                ' well.
                TischArtikelListe(ArtikelOffset).Zusatztext = ""
                TischArtikelListe(ArtikelOffset).InterneSubID = -1
                ' InterneID equals the slot index, giving each booked line a distinct ID from 1
                ' up.
                TischArtikelListe(ArtikelOffset).InterneID = ArtikelOffset
                TischArtikelListe(ArtikelOffset).Untertisch = 0
                TischArtikelListe(ArtikelOffset).Normalsteuer = TischArtikelListe(ArtikelOffset).Steuer
                ArtikelOffset += 1
            End If
        Next
        Dim TempKundennummer As String = Mergeport_Orders(OrderIndex).Kundennummer
        ' When addresses are not to be kept, every such order is stored under one shared customer
        ' number instead of the order's own.
        If My.Settings.MergePortAdressenSpeichern = False Then
            TempKundennummer = "TempOnlineOrderNumber"
        End If
        Tischliste(Tischnummer).Summe = TischSumme
        Tischliste(Tischnummer).belegt = True
        Tischliste(Tischnummer).Gesperrt = False
        Tischliste(Tischnummer).BedienerIndex = BedienerIndex
        Tischliste(Tischnummer).BedienerName = Bediener(BedienerIndex).Name
        ' Twelve timestamp digits followed by the table number; table 97 gives a 14-character ID.
        Tischliste(Tischnummer).Buchungs_ID = Now.ToString("yyMMddHHmmss") & Tischnummer.ToString
        Tischliste(Tischnummer).Erstellungsdatum = Now
        ' Trim removes the outer blanks left by an empty company or first name; an empty last name
        ' still leaves a double blank inside.
        Tischliste(Tischnummer).Kundenname = Trim(Mergeport_Orders(OrderIndex).Vorname & " " & Mergeport_Orders(OrderIndex).Nachname & " " & Mergeport_Orders(OrderIndex).Firma)
        Tischliste(Tischnummer).Kundennummer = TempKundennummer
        Tischliste(Tischnummer).MultiTisch = False
        Tischliste(Tischnummer).Ausgabenummer = 0
        Tischliste(Tischnummer).LetzteAenderung = Now
        ' The screen label is only needed until billing; it is cleared after Abrechnung and the
        ' table record is written again.
        If (Mergeport_Orders(OrderIndex).WirdGeliefert = True) Then
            Tischliste(Tischnummer).NameBildschirm = "Lieferung #" & Mergeport_Orders(OrderIndex).OrderID
        Else
            Tischliste(Tischnummer).NameBildschirm = "Abholung #" & Mergeport_Orders(OrderIndex).OrderID
        End If

        ' Loads the existing record for this number first, so fields not overwritten below keep
        ' their stored values before AktualisiereKundeInDatenbank saves it.
        LadeKundenDatenbank(TempKundennummer, "", "")
        KundenInfo.Kundennummer = TempKundennummer

        KundenInfo.Vorname = Mergeport_Orders(OrderIndex).Vorname
        KundenInfo.Nachname = Mergeport_Orders(OrderIndex).Nachname

        KundenInfo.Firma = Mergeport_Orders(OrderIndex).Firma
        KundenInfo.Adresse = Mergeport_Orders(OrderIndex).Strasse & " " & Mergeport_Orders(OrderIndex).Hausnummer
        KundenInfo.Anrede = Mergeport_Orders(OrderIndex).Anrede
        KundenInfo.Titel = Mergeport_Orders(OrderIndex).Titel
        KundenInfo.Plz = Mergeport_Orders(OrderIndex).PLZ
        KundenInfo.Ort = Mergeport_Orders(OrderIndex).Ort
        KundenInfo.Land = Mergeport_Orders(OrderIndex).Land
        KundenInfo.Telefon1 = Mergeport_Orders(OrderIndex).Telefon
        KundenInfo.Email = Mergeport_Orders(OrderIndex).Email
        AktualisiereKundeInDatenbank(TempKundennummer)

        ' Runs once items, table record and customer are in place and before the table content and
        ' table database are saved.
        frm_buchen.NeueArtikelVerarbeiten(Tischnummer)
        BODrawProgress(Panel_Progressbar, 45, Nothing, Nothing, 0, 0, "")

        SpeichereTischInhalt(Tischnummer)
        BODrawProgress(Panel_Progressbar, 50, Nothing, Nothing, 0, 0, "")

        SchreibeTischDatenbank(Tischnummer)
        BODrawProgress(Panel_Progressbar, 55, Nothing, Nothing, 0, 0, "")

        ' The log entry ties the sum, table and booking ID to the order's UUID.
        SchreibeAenderungsProtokollEintrag(3, TischSumme, BedienerIndex, Tischnummer, Mergeport_Orders(OrderIndex).UUID, Tischliste(Tischnummer).Buchungs_ID, 0L)
        BODrawProgress(Panel_Progressbar, 65, Nothing, Nothing, 0, 0, "")
        DruckDaten.Bedienername = Bediener(BedienerIndex).Name
        DruckDaten.Bedienernummer = BedienerIndex
        ' The flag stays set only for the duration of the Abrechnung call and is reset right after
        ' it.
        KeineUnbarEinblendung = True    'Solange das Hauptfenster geschrottet ist keine Frage zur Vollständigkeit nach dem Druck
        frm_buchen.Abrechnung(Zahlart, Tischnummer, -1)
        KeineUnbarEinblendung = False

        Tischliste(Tischnummer).NameBildschirm = ""
        SchreibeTischDatenbank(Tischnummer)

        BODrawProgress(Panel_Progressbar, 80, Nothing, Nothing, 0, 0, "")
        Dim tmpo As Object = Nothing
        Dim tmpe As EventArgs = Nothing
        ' Reuses the button's click handler with Nothing for sender and event args, so that
        ' handler must not depend on either.
        Button_MergePort_HeuteOffen_Click(tmpo, tmpe)

        BODrawProgress(Panel_Progressbar, 99, Nothing, Nothing, 0, 0, "")
        Warte(0.1)
        Panel_Progressbar.Visible = False
        Cursor = Cursors.Default
    End Sub
    Private Sub ZeigeRohdatenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZeigeRohdatenToolStripMenuItem.Click
        ' Writes the current order's raw JSON to a file in the working directory and opens it with
        ' the program associated with .json.
        File.WriteAllText("ordertempfile.json", Mergeport_Orders(AktuelleMergePortOrder).JSON)
        Process.Start("ordertempfile.json")
    End Sub

    Private Sub Button_MergePortBestellzettel1_Click(sender As Object, e As EventArgs) Handles Button_MergePortBestellzettel1.Click
        ' Does nothing when no open orders are listed. Disabling and re-enabling the timer
        ' restarts its interval, and printing happens only if a printer is configured.
        If ListView_MergePort_Offen.Items.Count = 0 Then Exit Sub
        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True
        If My.Settings.MergePortBestellZetteldrucker1 <> "" Then
            DruckeMergePortBestellZettel(AktuelleMergePortOrder, My.Settings.MergePortBestellZetteldrucker1)
        End If
    End Sub

    Private Sub Button_MergePortBestellzettel2_Click(sender As Object, e As EventArgs) Handles Button_MergePortBestellzettel2.Click
        If ListView_MergePort_Offen.Items.Count = 0 Then Exit Sub
        Timer_Mergeport.Enabled = False
        Timer_Mergeport.Enabled = True
        If My.Settings.MergePortBestellZetteldrucker2 <> "" Then
            DruckeMergePortBestellZettel(AktuelleMergePortOrder, My.Settings.MergePortBestellZetteldrucker2)
        End If
    End Sub

    Private Sub Button_MergePortVerzoegert_Click(sender As Object, e As EventArgs) Handles Button_MergePortVerzoegert.Click
        ' Places the delay panel over the order slip button and toggles it on each click.
        Panel_MergePortLieferPLUS.Left = Button_MergePortBestellzettel.Left
        Panel_MergePortLieferPLUS.Top = Button_MergePortBestellzettel.Top
        Panel_MergePortLieferPLUS.Visible = Not Panel_MergePortLieferPLUS.Visible
    End Sub
    Private Sub Button_MergePortResetZeit_Click(sender As Object, e As EventArgs) Handles Button_MergePortResetZeit.Click
        Panel_MergePortLieferPLUS.Visible = False
        MergePortZeitPlus = 0
        ShowMergePortZeitPlusButton()
    End Sub
    Private Sub Button_MergePortMINUS_Click(sender As Object, e As EventArgs) Handles Button_MergePortMINUS.Click
        ' Steps of 5 that only run above 4 and below 100 keep the extra time between 0 and 100
        ' when it starts at 0; at 100 PLUS does nothing.
        If MergePortZeitPlus > 4 Then MergePortZeitPlus -= 5
        ShowMergePortZeitPlusButton()
    End Sub
    Private Sub Button_MergePortPLUS_Click(sender As Object, e As EventArgs) Handles Button_MergePortPLUS.Click
        If MergePortZeitPlus < 100 Then MergePortZeitPlus += 5
        ShowMergePortZeitPlusButton()
    End Sub
    Private Sub ShowMergePortZeitPlusButton()
        ' Shows the same sum of base delay and extra minutes that goes into the order state time,
        ' e.g. 30 and 15 show "45 Min.".
        Button_MergePortVerzoegert.Text = (My.Settings.MergePortVerzoegerung + MergePortZeitPlus).ToString & " Min."
        Button_MergePortResetZeit.Text = "reset auf " & My.Settings.MergePortVerzoegerung.ToString & " Minuten"
    End Sub
    Private Sub PictureBox_MPClosePrice_Click(sender As Object, e As EventArgs) Handles PictureBox_MPClosePrice.Click
        Panel_MergePortLieferPLUS.Visible = False
    End Sub
    Private Sub pic_bonitflexX_Click(sender As Object, e As EventArgs) Handles pic_bonitflexX.Click

    End Sub
End Class
