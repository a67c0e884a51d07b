' Records goods receipts into one of three stock locations and transfers between them. The
' operator finds articles by typing or scanning. Artikelsuche resolves each one, and
' AddiereLagerZugangInListe collects it into the shared Lagerzugang array (slots 1 to 1000) and
' redraws the list view. btn_Durchfuehren_Click then posts the array either as a receipt
' (LagerZugangDurchfuehren) or as a transfer (LagerUmbuchungDurchfuehren), writing stock changes
' and one Lagerzugang table row per article, and the matching print routine renders the same array
' as a PDF through the VPE control. Slot 1 also carries the header values the reports read, so
' posting must run before printing. Afterwards the array is wiped and the form reloaded, and
' btn_Nachdruck_Click refills the array from the table to reprint an earlier booking.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.IO

Imports IDEALSoftware.VpeProfessional


Public Class frm_Lagerzugang

    ''' <summary>
    ''' One report control shared by both print routines; each one closes any document still open on
    ''' it before building a new one.
    ''' </summary>
    Private VPEReport As New IDEALSoftware.VpeProfessional.VpeControl()

    ''' <summary>
    ''' Index into Artikelliste of the article currently being booked. It is MaxArtikelAnzahlEver
    ''' after a direct lookup by number or a list selection, and 1 after an EAN or description
    ''' search. The info labels and the AddiereLagerZugangInListe calls all read this slot.
    ''' </summary>
    Dim ArtikelIndexZubuchung As Integer


    ''' <summary>
    ''' Set during a list redraw in transfer mode when any row asks for more than the chosen source
    ''' store held; btn_Durchfuehren_Click will not post while it is True.
    ''' </summary>
    Dim LagerStandZuWenig As Boolean = False

    ''' <summary>
    ''' Booking number for the current posting, drawn from GetNextLagerZugangsnummer, or parsed from
    ''' the combo box for a reprint.
    ''' </summary>
    Dim Lagerzugangsnummer As Long = 0


    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    Private Sub frm_Lagerzugang_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the shared supplier filter and hand-over value, then calls LadeArtikelDatenbank
        ' with index 0 and no search text, the same call used in this form after a search filter
        ' change.
        SucheNurVonLieferant = ""
        UebergabeArtikel = ""
        LadeArtikelDatenbank(0, "")
    End Sub

    Private Sub frm_Lagerzugang_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event suppresses the default help-cursor mode, so only the form's own
        ' help is shown.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_Lagerzugang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BefuelleComboMitLieferant(ComboBox_Lieferant)
        BefuelleComboMitLagerzugaengen(ComboBox_LagerZugaenge)
        DateTimePicker1.Value = Now
        btn_LieferantenArtikelsuche.Enabled = False
        btn_AlleSuche.Enabled = False
        btn_MengeBuchen.Enabled = False
        TextBox_Suche.Enabled = False
        TextBox_Menge.Enabled = False

        ' Slots 1 to 1000 hold the pending rows and slot 0 is never filled here. Re-dimensioning
        ' wipes every row, which is why posting and reprinting call this handler to start over.
        ReDim Lagerzugang(0 To 1000)
        Me.ListView_ArtikelSuche.Items.Clear()
        Me.Label_Artikeltext.Text = ""
        Me.Label_ArtikelInfo.Text = ""
        ' The form always opens in receipt mode; that handler also re-enables the search and
        ' quantity inputs disabled just above.
        Button_Lagerzugang_Click(sender, e)
    End Sub

    Private Sub Option_Lagerumbuchung_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_LieferantenArtikelsuche_Click(sender As Object, e As EventArgs) Handles btn_LieferantenArtikelsuche.Click
        ' Limits the article picker to the chosen supplier through the shared filter. The picker
        ' returns its choice in UebergabeArtikel, which is then resolved exactly like typed text.
        SucheNurVonLieferant = Me.ComboBox_Lieferant.Text
        UebergabeArtikel = ""
        frm_Artikelstamm.ShowDialog()
        Me.TextBox_Suche.Text = UebergabeArtikel
        Artikelsuche()
        Me.TextBox_Menge.Focus()

    End Sub

    Private Sub btn_AlleSuche_Click(sender As Object, e As EventArgs) Handles btn_AlleSuche.Click
        ' Same flow as the supplier search, but with the supplier filter cleared so every article
        ' can be picked.
        SucheNurVonLieferant = ""
        UebergabeArtikel = ""
        frm_Artikelstamm.ShowDialog()
        Me.TextBox_Suche.Text = UebergabeArtikel
        Artikelsuche()
        Me.TextBox_Menge.Focus()
    End Sub

    Private Sub TextBox_Suche_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Suche.KeyUp
        ' Only Enter starts a search, so typing or a scanner's characters build up the text first.
        If e.KeyCode <> Keys.Return Then Exit Sub
        Artikelsuche()
    End Sub

    Public Sub Artikelsuche()
        If Me.TextBox_Suche.Text = "" Then Exit Sub
        Dim Suchausgang As Double = 0
        ' First try: treat the text as an article number and load it into the scratch slot
        ' MaxArtikelAnzahlEver. Clearing the slot's number beforehand lets an empty result be told
        ' apart from a leftover one.
        ArtikelIndexZubuchung = MaxArtikelAnzahlEver
        Artikelliste(ArtikelIndexZubuchung).Artikelnummer = ""
        ArtikelSortierungSQLGlobal = ""
        ArtikelSucheSQLGlobal = ""
        LadeArtikelDatenbank(ArtikelIndexZubuchung, Me.TextBox_Suche.Text)
        Suchausgang = 0
        If Artikelliste(ArtikelIndexZubuchung).Artikelnummer = "" Then
            ArtikelIndexZubuchung = 1
            Artikelliste(ArtikelIndexZubuchung).Artikelnummer = ""
            ' Second try: EAN substring match through the shared WHERE filter, with the first hit
            ' read from Artikelliste(1). Single quotes are doubled so the text stays inside the
            ' SQL literal; input O'Neil becomes O''Neil.
            ArtikelSucheSQLGlobal = " WHERE EAN LIKE '%" + Replace(Me.TextBox_Suche.Text, "'", "''") + "%'"
            LadeArtikelDatenbank(0, "")
            ' An EAN hit is treated as a scan, which books one unit straight away further below.
            Suchausgang = 1
        End If
        If Artikelliste(ArtikelIndexZubuchung).Artikelnummer = "" Then
            ArtikelIndexZubuchung = 1
            Artikelliste(ArtikelIndexZubuchung).Artikelnummer = ""
            ' Third try, reached only when the EAN search also found nothing: substring match on
            ' the description. A hit here only selects the article and leaves the quantity to the
            ' operator.
            ArtikelSucheSQLGlobal = " WHERE Artikelbezeichnung LIKE '%" + Replace(Me.TextBox_Suche.Text, "'", "''") + "%'"
            LadeArtikelDatenbank(0, "")
            Suchausgang = 0
        End If
        ' No try found an article: reset the labels and inputs and stop, leaving the list
        ' unchanged.
        If Artikelliste(ArtikelIndexZubuchung).Artikelnummer = "" Then
            Me.Label_Artikeltext.Text = ""
            Me.Label_ArtikelInfo.Text = ""
            Me.TextBox_Menge.Text = ""
            ArtikelSucheSQLGlobal = ""
            Me.TextBox_Suche.Text = ""
            Exit Sub
        End If
        If Suchausgang = 1 Then
            ' Scan path: adds 1 to the article's row, so scanning the same EAN three times yields
            ' Menge 3. Focus returns to the search box for the next scan.
            AddiereLagerZugangInListe(ArtikelIndexZubuchung, 1, 0)
            Me.TextBox_Menge.Text = ""
            Me.TextBox_Suche.Focus()
        Else
            Me.TextBox_Menge.Text = ""
            Me.TextBox_Menge.Focus()
        End If
        Me.Label_Artikeltext.Text = Artikelliste(ArtikelIndexZubuchung).Artikelnummer + " " + Artikelliste(ArtikelIndexZubuchung).Artikelbezeichnung
        Me.Label_ArtikelInfo.Text = "Gebinde: " + Artikelliste(ArtikelIndexZubuchung).Gebinde + " | Lagerstand: " + FormatNumber(Artikelliste(ArtikelIndexZubuchung).Lager1, 2) + " / " + FormatNumber(Artikelliste(ArtikelIndexZubuchung).Lager2, 2) + " / " + FormatNumber(Artikelliste(ArtikelIndexZubuchung).Lager3, 2)
        Me.TextBox_Suche.Text = ""
        ArtikelSucheSQLGlobal = ""
        ' The book button stays off until a numeric quantity is typed; TextBox_Menge_KeyUp turns
        ' it on.
        Me.btn_MengeBuchen.Enabled = False

    End Sub

    Public Sub AddiereLagerZugangInListe(Ind As Integer, StueckZahl As Double, StueckZahlAbsolut As Double)
        Dim P As Integer
        ' All three arguments zero means redraw the list only; btn_Durchfuehren_Click uses this to
        ' refresh the source-store check.
        If Ind = 0 And StueckZahl = 0 And StueckZahlAbsolut = 0 Then
        Else
            ' Takes the first slot that already holds this article or is empty, so each article
            ' has one row and repeats update it. Slots fill from 1 upward and are only cleared all
            ' at once, so the first empty slot lies after every used one. If all 1000 slots hold
            ' other articles, nothing is stored.
            For P = 1 To 1000
                If Lagerzugang(P).PLU = Artikelliste(Ind).Artikelnummer Or Lagerzugang(P).PLU = "" Then
                    Lagerzugang(P).PLU = Artikelliste(Ind).Artikelnummer
                    Lagerzugang(P).Bezeichnung = Artikelliste(Ind).Artikelbezeichnung
                    Lagerzugang(P).Gebinde = Artikelliste(Ind).Gebinde
                    Lagerzugang(P).Bediener = Bediener(BedienerIndex).Name
                    Lagerzugang(P).Lieferant = Artikelliste(Ind).Lieferant
                    Lagerzugang(P).Lieferscheinnummer = Me.Textbox_Lieferscheinnummer.Text
                    Lagerzugang(P).Lieferscheindatum = Me.DateTimePicker1.Value.ToString()
                    ' Vorher and Nachher both start at the current stock. Posting overwrites only
                    ' the Nachher of the stores it changes, and the reports mark a store as
                    ' changed by comparing the two values.
                    Lagerzugang(P).Lager1Vorher = Artikelliste(Ind).Lager1
                    Lagerzugang(P).Lager2Vorher = Artikelliste(Ind).Lager2
                    Lagerzugang(P).Lager3Vorher = Artikelliste(Ind).Lager3
                    Lagerzugang(P).Lager1Nachher = Artikelliste(Ind).Lager1
                    Lagerzugang(P).Lager2Nachher = Artikelliste(Ind).Lager2
                    Lagerzugang(P).Lager3Nachher = Artikelliste(Ind).Lager3
                    ' StueckZahl adds to the quantity and a non-zero StueckZahlAbsolut replaces
                    ' it. Because zero cannot act as an absolute value, -33333 is passed to mean
                    ' zero: Menge 4 with absolute -33333 becomes -33333 and then 0.
                    Lagerzugang(P).Menge += StueckZahl
                    If StueckZahlAbsolut <> 0 Then Lagerzugang(P).Menge = StueckZahlAbsolut
                    If Lagerzugang(P).Menge = -33333 Then Lagerzugang(P).Menge = 0
                    ' Echoes the row's resulting quantity back into the quantity box.
                    Me.TextBox_Menge.Text = Lagerzugang(P).Menge.ToString
                    Exit For
                End If
            Next
        End If
        ' The list view is rebuilt on every call, columns included, from every slot that has a
        ' PLU.
        With Me.ListView_ArtikelSuche
            .Clear()
            .Columns.Add("Artikelnummer", 150, HorizontalAlignment.Left)
            .Columns.Add("Artikelbezeichnung", 250, HorizontalAlignment.Left)
            .Columns.Add("Menge", 150, HorizontalAlignment.Center)
            .Columns.Add("Lager 1/2/3 vorher", 200, HorizontalAlignment.Center)
        End With
        ' Reset before the scan so the flag reflects only the current rows and the source store
        ' chosen now.
        LagerStandZuWenig = False
        Dim C As Integer
        For C = 1 To 1000
            If Lagerzugang(C).PLU <> "" Then
                With Me.ListView_ArtikelSuche.Items.Add(Lagerzugang(C).PLU)
                    ' Without this the red fore color set on single subitems would not be shown.
                    .UseItemStyleForSubItems = False
                    .SubItems.Add(Lagerzugang(C).Bezeichnung)
                    .SubItems.Add(FormatNumber(Lagerzugang(C).Menge, 2))
                    .SubItems.Add(FormatNumber(Lagerzugang(C).Lager1Vorher, 2) + " / " + FormatNumber(Lagerzugang(C).Lager2Vorher, 2) + " / " + FormatNumber(Lagerzugang(C).Lager3Vorher, 2))
                    ' In transfer mode only: a row whose quantity exceeds the chosen source
                    ' store's earlier stock is painted red and sets the flag. For example, Lager 2
                    ' held 3, Menge is 5 and the source is Lager 2, so 5 > 3 marks the row.
                    If Me.Panel_Umbuchung.Visible Then
                        Select Case Me.ComboBox_Quelle.Text
                            Case "Lager 1"
                                If Lagerzugang(C).Menge > Lagerzugang(C).Lager1Vorher Then
                                    LagerStandZuWenig = True
                                    For n As Integer = 0 To .SubItems.Count - 1
                                        .SubItems(n).ForeColor = System.Drawing.Color.Red
                                    Next
                                End If
                            Case "Lager 2"
                                If Lagerzugang(C).Menge > Lagerzugang(C).Lager2Vorher Then
                                    LagerStandZuWenig = True
                                    For n As Integer = 0 To .SubItems.Count - 1
                                        .SubItems(n).ForeColor = System.Drawing.Color.Red
                                    Next
                                End If
                            Case "Lager 3"
                                If Lagerzugang(C).Menge > Lagerzugang(C).Lager3Vorher Then
                                    LagerStandZuWenig = True
                                    For n As Integer = 0 To .SubItems.Count - 1
                                        .SubItems(n).ForeColor = System.Drawing.Color.Red
                                    Next
                                End If
                        End Select
                    End If
                End With
            End If
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn_MengeBuchen.Click
        If Not IsNumeric(Me.TextBox_Menge.Text) Then Exit Sub
        ' A typed 0 is sent as -33333 because an absolute value of 0 would be ignored. Any other
        ' number replaces the row's quantity, so typing 5 over an existing 3 gives 5, not 8.
        If CDbl(Me.TextBox_Menge.Text) = 0 Then
            AddiereLagerZugangInListe(ArtikelIndexZubuchung, 0, -33333)
        Else
            AddiereLagerZugangInListe(ArtikelIndexZubuchung, 0, CDbl(Me.TextBox_Menge.Text))
        End If
        ' Disabled again after booking until the next numeric entry, and focus goes back to the
        ' search box for the next article.
        Me.btn_MengeBuchen.Enabled = False
        Me.TextBox_Suche.Focus()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub TextBox_Menge_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Menge.KeyUp
        ' Booking is enabled only while the text parses as a number. Enter then clicks the button,
        ' and its handler checks the number once more.
        If IsNumeric(Me.TextBox_Menge.Text) Then
            Me.btn_MengeBuchen.Enabled = True
        Else
            Me.btn_MengeBuchen.Enabled = False
        End If
        If e.KeyCode <> Keys.Return Then Exit Sub
        btn_MengeBuchen.PerformClick()
    End Sub

    Private Sub TextBox_Menge_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Menge.TextChanged

    End Sub

    Private Sub ListView_ArtikelSuche_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_ArtikelSuche.MouseUp
        TextBox_Suche.Focus()
    End Sub

    Private Sub ListView_ArtikelSuche_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_ArtikelSuche.SelectedIndexChanged
        ' Selecting a row reloads that article by its PLU into the scratch slot. It also copies
        ' the row's quantity into the quantity box, so booking again replaces that row's quantity.
        If Not ListView_ArtikelSuche.SelectedItems.Count > 0 Then Exit Sub
        ArtikelIndexZubuchung = MaxArtikelAnzahlEver
        LadeArtikelDatenbank(ArtikelIndexZubuchung, ListView_ArtikelSuche.SelectedItems(0).Text)
        Me.Label_Artikeltext.Text = Artikelliste(ArtikelIndexZubuchung).Artikelnummer + " " + Artikelliste(ArtikelIndexZubuchung).Artikelbezeichnung
        Me.Label_ArtikelInfo.Text = "Gebinde: " + Artikelliste(ArtikelIndexZubuchung).Gebinde + " | Lagerstand: " + FormatNumber(Artikelliste(ArtikelIndexZubuchung).Lager1, 2) + " / " + FormatNumber(Artikelliste(ArtikelIndexZubuchung).Lager2, 2) + " / " + FormatNumber(Artikelliste(ArtikelIndexZubuchung).Lager3, 2)
        Me.TextBox_Menge.Text = ListView_ArtikelSuche.SelectedItems(0).SubItems(2).Text

    End Sub

    Private Sub ComboBox_Lieferant_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Lieferant.SelectedIndexChanged
        ' Each store or supplier choice hands focus back to the search box so scanning can
        ' continue without a mouse click.
        TextBox_Suche.Focus()
    End Sub

    Private Sub ComboBox_Lager_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Lager.SelectedIndexChanged
        TextBox_Suche.Focus()
    End Sub

    Private Sub ComboBox_Quelle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Quelle.SelectedIndexChanged
        TextBox_Suche.Focus()
    End Sub

    Private Sub ComboBox_Ziel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Ziel.SelectedIndexChanged
        TextBox_Suche.Focus()
    End Sub

    Private Sub btn_Durchfuehren_Click(sender As Object, e As EventArgs) Handles btn_Durchfuehren.Click
        Dim ret As DialogResult = MessageboxSelf("Zugang/Umbuchung jetzt durchführen und PDF anzeigen?", "Sicher?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ret = DialogResult.No Then Exit Sub
        If Me.Textbox_Lieferscheinnummer.Text = "" Then
            Dim ret2 As DialogResult = MessageboxSelf("Sie haben keine Lieferscheinnummer angegeben. Trotzdem fortfahren?", "Keine Lieferscheinnummer", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ret2 = DialogResult.No Then Exit Sub
        End If
        ' Slot 1 carries the header values the reports print, whatever article it holds.
        Lagerzugang(1).Lieferant = Me.ComboBox_Lieferant.Text
        Lagerzugang(1).Datum = Now
        Lagerzugang(1).Lieferscheinnummer = Me.Textbox_Lieferscheinnummer.Text
        ' With an empty list nothing is posted, even after both prompts were answered.
        If Me.ListView_ArtikelSuche.Items.Count = 0 Then Exit Sub
        If Me.Panel_Umbuchung.Visible Then
            ' The list is redrawn here so the flag matches the source store selected now.
            AddiereLagerZugangInListe(0, 0, 0)
            If LagerStandZuWenig = True Then
                MessageboxSelf("Im Quellager befinden sich zu wenig Stück um ins Ziellager zu buchen!", "Stückzahl passt nicht", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Equal source and target would add and subtract the same amount in one store within a
            ' single booking.
            If Me.ComboBox_Quelle.Text = Me.ComboBox_Ziel.Text Then
                MessageboxSelf("Quell- und Ziellager dürfen nicht gleich sein!", "Lager wählen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Posting must come before printing, because it fills LagerZugangsNummer and the
            ' Nachher values the report shows.
            LagerUmbuchungDurchfuehren()
            LagerUmbuchungDrucken()
        Else
            LagerZugangDurchfuehren()
            LagerZugangDrucken()
        End If

        ' Wipes the rows and reloads the form, which also switches back to receipt mode.
        ReDim Lagerzugang(0 To 1000)
        Me.ListView_ArtikelSuche.Items.Clear()
        frm_Lagerzugang_Load(sender, e)

    End Sub

    Public Sub LagerUmbuchungDurchfuehren()
        ' One number is drawn per posting and shared by every row it writes.
        Lagerzugangsnummer = GetNextLagerZugangsnummer()
        Dim ZielLager As Integer
        ' Maps the store names to 1 to 3; any other text leaves the store number at 0.
        Select Case Me.ComboBox_Ziel.Text
            Case "Lager 1"
                ZielLager = 1
            Case "Lager 2"
                ZielLager = 2
            Case "Lager 3"
                ZielLager = 3
        End Select
        Dim QuellLager As Integer
        Select Case Me.ComboBox_Quelle.Text
            Case "Lager 1"
                QuellLager = 1
            Case "Lager 2"
                QuellLager = 2
            Case "Lager 3"
                QuellLager = 3
        End Select
        ' One Jet connection to Lagerzugang.bfp in the data directory stays open for all inserts
        ' and is closed after the loop.
        Dim objConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & System.IO.Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang.bfp") + "; Jet OLEDB:Database Password=;")
        Dim Command As New OleDbCommand
        Dim CommandText As String = ""


        objConnection.Open()
        For p As Integer = 1 To 1000
            ' Rows with quantity 0 are skipped, and that includes every unused slot.
            If Lagerzugang(p).Menge = 0 Then Continue For
            ' The target store gains the quantity and the source store loses the same amount.
            ArtikelLagerstandAendern(Lagerzugang(p).PLU, Lagerzugang(p).Menge, ZielLager)
            ArtikelLagerstandAendern(Lagerzugang(p).PLU, Lagerzugang(p).Menge * -1, QuellLager)
            Lagerzugang(p).LagerZugangsNummer = Lagerzugangsnummer
            ' Nachher is computed from the Vorher snapshot taken when the row was added, not
            ' re-read. Moving 4 from Lager 2 (10) to Lager 1 (3) stores Lager1Nachher 7 and
            ' Lager2Nachher 6, while the third store keeps Nachher equal to Vorher.
            Select Case Me.ComboBox_Ziel.Text
                Case "Lager 1"
                    Lagerzugang(p).Lager1Nachher = Lagerzugang(p).Lager1Vorher + Lagerzugang(p).Menge
                Case "Lager 2"
                    Lagerzugang(p).Lager2Nachher = Lagerzugang(p).Lager2Vorher + Lagerzugang(p).Menge
                Case "Lager 3"
                    Lagerzugang(p).Lager3Nachher = Lagerzugang(p).Lager3Vorher + Lagerzugang(p).Menge
            End Select
            Select Case Me.ComboBox_Quelle.Text
                Case "Lager 1"
                    Lagerzugang(p).Lager1Nachher = Lagerzugang(p).Lager1Vorher - Lagerzugang(p).Menge
                Case "Lager 2"
                    Lagerzugang(p).Lager2Nachher = Lagerzugang(p).Lager2Vorher - Lagerzugang(p).Menge
                Case "Lager 3"
                    Lagerzugang(p).Lager3Nachher = Lagerzugang(p).Lager3Vorher - Lagerzugang(p).Menge
            End Select

            ' Every value is inlined as quoted text, with single quotes doubled in text fields,
            ' and Lieferscheindatum is stored as dd.MM.yyyy. The final Art value 1 marks a
            ' transfer, which the reprint uses to choose the layout.
            CommandText = "INSERT INTO Lagerzugang (Datum, LagerZugangsNummer, Lieferant, Lieferscheinnummer, Lieferscheindatum, Bediener, PLU, Bezeichnung, Menge, Gebinde, Lager1Vorher, Lager1Nachher, Lager2Vorher,Lager2Nachher, Lager3Vorher, Lager3Nachher,Art) values ('" + Now.ToString + "','" + Lagerzugangsnummer.ToString + "','" + Replace(Me.ComboBox_Lieferant.Text, "'", "''") + "','" + Replace(Me.Textbox_Lieferscheinnummer.Text, "'", "''") + "','" + Me.DateTimePicker1.Value.ToString("dd.MM.yyyy") + "','" + Replace(Bediener(BedienerIndex).Name, "'", "''") + "','" + Replace(Lagerzugang(p).PLU, "'", "''") + "','" + Replace(Lagerzugang(p).Bezeichnung, "'", "''") + "','" + Lagerzugang(p).Menge.ToString + "','" + Replace(Lagerzugang(p).Gebinde, "'", "''") + "','" + Lagerzugang(p).Lager1Vorher.ToString + "','" + Lagerzugang(p).Lager1Nachher.ToString + "','" + Lagerzugang(p).Lager2Vorher.ToString + "','" + Lagerzugang(p).Lager2Nachher.ToString + "','" + Lagerzugang(p).Lager3Vorher.ToString + "','" + Lagerzugang(p).Lager3Nachher.ToString + "','1');"
            Command = New OleDbCommand(CommandText, objConnection)
            Command.ExecuteNonQuery()

        Next
        ' Set again after the loop so the report header has the number even when slot 1 was
        ' skipped for quantity 0.
        Lagerzugang(1).LagerZugangsNummer = Lagerzugangsnummer
        ' One change-log entry is written per posting, not per row.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Lagerumbuchung Nr." & Lagerzugangsnummer.ToString, "", 0)
        Command.Dispose()
        objConnection.Close()

    End Sub
    Public Sub LagerZugangDurchfuehren()
        ' As in the transfer: one booking number is shared by all rows of this receipt.
        Lagerzugangsnummer = GetNextLagerZugangsnummer()
        Dim Lager As Integer
        Select Case Me.ComboBox_Lager.Text
            Case "Lager 1"
                Lager = 1
            Case "Lager 2"
                Lager = 2
            Case "Lager 3"
                Lager = 3
        End Select
        Dim objConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & System.IO.Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang.bfp") + "; Jet OLEDB:Database Password=;")
        Dim Command As New OleDbCommand
        Dim CommandText As String = ""


        objConnection.Open()
        For p As Integer = 1 To 1000
            ' Same skip rule as the transfer, but only the chosen store gains the quantity and
            ' nothing is taken from another.
            If Lagerzugang(p).Menge = 0 Then Continue For
            ArtikelLagerstandAendern(Lagerzugang(p).PLU, Lagerzugang(p).Menge, Lager)
            Lagerzugang(p).LagerZugangsNummer = Lagerzugangsnummer
            ' Lager 1 held 12 and 8 are received into Lager 1, so Lager1Nachher becomes 20; the
            ' other two stores keep Nachher equal to Vorher.
            Select Case Me.ComboBox_Lager.Text
                Case "Lager 1"
                    Lagerzugang(p).Lager1Nachher = Lagerzugang(p).Lager1Vorher + Lagerzugang(p).Menge
                Case "Lager 2"
                    Lagerzugang(p).Lager2Nachher = Lagerzugang(p).Lager2Vorher + Lagerzugang(p).Menge
                Case "Lager 3"
                    Lagerzugang(p).Lager3Nachher = Lagerzugang(p).Lager3Vorher + Lagerzugang(p).Menge
            End Select

            ' Same row layout as the transfer, but Art 0 marks a receipt.
            CommandText = "INSERT INTO Lagerzugang (Datum, LagerZugangsNummer, Lieferant, Lieferscheinnummer, Lieferscheindatum, Bediener, PLU, Bezeichnung, Menge, Gebinde, Lager1Vorher, Lager1Nachher, Lager2Vorher,Lager2Nachher, Lager3Vorher, Lager3Nachher, Art) values ('" + Now.ToString + "','" + Lagerzugangsnummer.ToString + "','" + Replace(Me.ComboBox_Lieferant.Text, "'", "''") + "','" + Replace(Me.Textbox_Lieferscheinnummer.Text, "'", "''") + "','" + Me.DateTimePicker1.Value.ToString("dd.MM.yyyy") + "','" + Replace(Bediener(BedienerIndex).Name, "'", "''") + "','" + Replace(Lagerzugang(p).PLU, "'", "''") + "','" + Replace(Lagerzugang(p).Bezeichnung, "'", "''") + "','" + Lagerzugang(p).Menge.ToString + "','" + Replace(Lagerzugang(p).Gebinde, "'", "''") + "','" + Lagerzugang(p).Lager1Vorher.ToString + "','" + Lagerzugang(p).Lager1Nachher.ToString + "','" + Lagerzugang(p).Lager2Vorher.ToString + "','" + Lagerzugang(p).Lager2Nachher.ToString + "','" + Lagerzugang(p).Lager3Vorher.ToString + "','" + Lagerzugang(p).Lager3Nachher.ToString + "','0');"
            Command = New OleDbCommand(CommandText, objConnection)
            Command.ExecuteNonQuery()
        Next
        ' Set again after the loop for the report header, as in the transfer.
        Lagerzugang(1).LagerZugangsNummer = Lagerzugangsnummer
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Lagerzugang Nr." & Lagerzugangsnummer.ToString, "", 0)
        Command.Dispose()
        objConnection.Close()

    End Sub

    Public Sub LagerUmbuchungDrucken()

        ' Positions are in centimetres. hoch is the running vertical position, advanced after each
        ' line by the height of the last written box (nHeight) plus a gap.
        Dim links As Double = 2.0          ' ***links in cm
        Dim re As Double = 19.5            '* **rechts in cm
        Dim hoch As Double = 1.5           ' **oben in cm

        ' Closes a document left open by an earlier print; if it is still open after these
        ' settings, the routine logs this and returns without printing.
        If VPEReport.IsOpen Then VPEReport.CloseDoc()
        VPEReport.ExternalWindow = False
        VPEReport.Left = 1
        VPEReport.Top = 1
        VPEReport.Rulers = False
        VPEReport.ToolBar = True
        VPEReport.tbClose = False
        VPEReport.tbGrid = False
        VPEReport.tbOpen = False
        VPEReport.tbPrintSetup = True
        VPEReport.tbPrint = False
        VPEReport.tbScale = True
        VPEReport.tbSave = True
        VPEReport.tbHelp = False
        VPEReport.tbNavigate = False
        VPEReport.tbAbout = False
        VPEReport.StatusBar = True
        VPEReport.PageScroller = True
        VPEReport.GridVisible = False
        VPEReport.BorderStyle = BorderStyle.None
        VPEReport.Text = "Lagerumbuchung.pdf"
        If VPEReport.IsOpen = True Then
            ErrorLog(" VPE Dokument noch offen Tagab (Doppelklick)", False)
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")
            Exit Sub
        End If

        VPEReport.OpenDoc()
        VPEReport.SaveFileName = "Lagerumbuchung.pdf"
        VPEReport.DevCopies = 1
        hoch = 1.5
        VPEReport.PageFormat = PageFormat.A4     ' ***Papierart
        VPEReport.StatusText = "A4"
        VPEReport.PrintOptions = PrintOptions.PrintAll
        VPEReport.PerformAutoScale()
        VPEReport.SetPrintOffset(0, 0)
        VPEReport.PenSize = 0

        ' The logo is written from the embedded resource into the data directory on first use,
        ' then placed at the top right.
        Dim Logodatei As String = Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
        If Not System.IO.File.Exists(Logodatei) Then System.IO.File.WriteAllBytes(Logodatei, My.Resources.xXlogo)
        If System.IO.File.Exists(Logodatei) Then VPEReport.Picture(17.0, hoch, 19.0, VpeControl.VFREE, Logodatei)

        VPEReport.SetFont("Arial", 16)
        VPEReport.TextBold = True
        VPEReport.TextItalic = False
        VPEReport.TextAlignment = TextAlignment.Left
        VPEReport.WriteBox(links, hoch, re, VpeControl.VFREE, "Lagerumbuchung")
        hoch += VPEReport.nHeight + 1.0

        VPEReport.SetFont("Arial", 10)
        VPEReport.TextBold = False
        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Buchungsnummer:")
        ' The header values all come from slot 1, which the posting or the reprint has filled.
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Lagerzugang(1).LagerZugangsNummer.ToString)
        hoch += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Mitarbeiter:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Lagerzugang(1).Bediener)
        hoch += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Datum:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Lagerzugang(1).Datum.ToString("dd.MM.yyyy"))
        hoch += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Quelllager:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Me.ComboBox_Quelle.Text & " ")
        hoch += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Ziellager:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Me.ComboBox_Ziel.Text & " ")
        hoch += VPEReport.nHeight + 0.5

        VPEReport.SetFont("Arial", 8)
        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "[[Lagerzugänge werden mit PLUS und Lagerabgänge mit Minus gekennzeichnet. Lager 1,2 und 3 sind Werte nach der Buchung.]")
        hoch += VPEReport.nHeight + 0.5

        VPEReport.SetFont("Arial", 10)
        VPEReport.TextAlignment = TextAlignment.Left
        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Artikelnr.")
        VPEReport.WriteBox(links + 2.5, hoch, 19.0, VpeControl.VFREE, "Artikelbezeichnung")
        VPEReport.TextAlignment = TextAlignment.Right
        ' The numeric columns are right-aligned boxes that all start at links and end at re-6,
        ' re-4, re-2 and re, so each value's right edge lines up under its heading.
        VPEReport.WriteBox(links, hoch, re - 6.0, VpeControl.VFREE, "Menge")
        VPEReport.WriteBox(links, hoch, re - 4.0, VpeControl.VFREE, "Lager 1")
        VPEReport.WriteBox(links, hoch, re - 2.0, VpeControl.VFREE, "Lager 2")
        VPEReport.WriteBox(links, hoch, re, VpeControl.VFREE, "Lager 3")

        hoch += VPEReport.nHeight + 0.2
        hoch += 0.1
        VPEReport.Line(links, hoch, re, hoch)
        hoch += 0.1
        Dim Art As String = ""
        For p As Integer = 1 To 1000
            ' Skips unused slots and rows with quantity 0, the same rows the posting skipped.
            If Lagerzugang(p).Menge = 0 Or Lagerzugang(p).PLU = "" Then Continue For
            VPEReport.TextAlignment = TextAlignment.Left
            VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, Lagerzugang(p).PLU)
            VPEReport.WriteBox(links + 2.5, hoch, 19.0, VpeControl.VFREE, Lagerzugang(p).Bezeichnung)
            VPEReport.TextAlignment = TextAlignment.Right
            VPEReport.WriteBox(links, hoch, re - 6.0, VpeControl.VFREE, FormatNumber(Lagerzugang(p).Menge, 2))
            ' Each store's after value is marked against its before value: bold plus when it rose,
            ' bold minus when it fell, plain when unchanged. Lager 1 going from 3 to 7 prints a
            ' plus and 7 with two decimals, and Lager 2 going from 10 to 6 prints a minus and 6.
            If Lagerzugang(p).Lager1Nachher > Lagerzugang(p).Lager1Vorher Then
                VPEReport.TextBold = True
                Art = "+ "
            ElseIf Lagerzugang(p).Lager1Nachher < Lagerzugang(p).Lager1Vorher Then
                VPEReport.TextBold = True

                Art = "- "

            Else
                VPEReport.TextBold = False
                Art = ""
            End If

            VPEReport.WriteBox(links, hoch, re - 4.0, VpeControl.VFREE, Art + FormatNumber(Lagerzugang(p).Lager1Nachher, 2))
            If Lagerzugang(p).Lager2Nachher > Lagerzugang(p).Lager2Vorher Then
                VPEReport.TextBold = True
                Art = "+ "
            ElseIf Lagerzugang(p).Lager2Nachher < Lagerzugang(p).Lager2Vorher Then
                VPEReport.TextBold = True

                Art = "- "
            Else
                VPEReport.TextBold = False
                Art = ""
            End If
            VPEReport.WriteBox(links, hoch, re - 2.0, VpeControl.VFREE, Art + FormatNumber(Lagerzugang(p).Lager2Nachher, 2))
            If Lagerzugang(p).Lager3Nachher > Lagerzugang(p).Lager3Vorher Then
                VPEReport.TextBold = True
                Art = "+ "
            ElseIf Lagerzugang(p).Lager3Nachher < Lagerzugang(p).Lager3Vorher Then
                VPEReport.TextBold = True

                Art = "- "
            Else
                VPEReport.TextBold = False
                Art = ""
            End If
            VPEReport.WriteBox(links, hoch, re, VpeControl.VFREE, Art + FormatNumber(Lagerzugang(p).Lager3Nachher, 2))
            VPEReport.TextBold = False


            hoch += VPEReport.nHeight + 0.2
            ' Past 24 cm a continuation note is written below the last row and a new page starts
            ' at 1.5 cm. The column headings are not repeated on later pages.
            If hoch > 24.0 Then
                VPEReport.WriteBox(links, hoch + 0.4, 19.0, VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
                hoch = 1.5
                VPEReport.PageBreak()
            End If


        Next

        ' The footer is placed at 27 cm after the loop, so it appears only on the last page.
        hoch = 27
        VPEReport.TextBold = False
        VPEReport.SetFont("Arial", 8)
        VPEReport.TextAlignment = TextAlignment.Center
        VPEReport.WriteBox(links, hoch, re, VpeControl.VFREE, "TorleVia FlexX PRO ©" & Now.Year.ToString & " torlevia.at Software OG")


        ' The document is written to temp.pdf in the PDF folder of the data directory, the same
        ' path on every run, and then displayed through ZeigePDF.
        VPEReport.WriteDoc(System.IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"))
        ZeigePDF(System.IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), VPEReport)

    End Sub
    Public Sub LagerZugangDrucken()

        Dim links As Double = 2.0          ' ***links in cm
        Dim re As Double = 19.5            '* **rechts in cm
        Dim hoch As Double = 1.5           ' **oben in cm

        ' Same control setup and open-document check as LagerUmbuchungDrucken; only the title, the
        ' header fields and the change marks differ.
        If VPEReport.IsOpen Then VPEReport.CloseDoc()
        VPEReport.ExternalWindow = False
        VPEReport.Left = 1
        VPEReport.Top = 1
        VPEReport.Rulers = False
        VPEReport.ToolBar = True
        VPEReport.tbClose = False
        VPEReport.tbGrid = False
        VPEReport.tbOpen = False
        VPEReport.tbPrintSetup = True
        VPEReport.tbPrint = False
        VPEReport.tbScale = True
        VPEReport.tbSave = True
        VPEReport.tbHelp = False
        VPEReport.tbNavigate = False
        VPEReport.tbAbout = False
        VPEReport.StatusBar = True
        VPEReport.PageScroller = True
        VPEReport.GridVisible = False
        VPEReport.BorderStyle = BorderStyle.None
        VPEReport.Text = "Lagerzugang.pdf"
        If VPEReport.IsOpen = True Then
            ErrorLog(" VPE Dokument noch offen Tagab (Doppelklick)", False)
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")
            Exit Sub
        End If

        VPEReport.OpenDoc()
        VPEReport.SaveFileName = "Lagerzugang.pdf"
        VPEReport.DevCopies = 1
        hoch = 1.5
        VPEReport.PageFormat = PageFormat.A4     ' ***Papierart
        VPEReport.StatusText = "A4"
        VPEReport.PrintOptions = PrintOptions.PrintAll
        VPEReport.PerformAutoScale()
        VPEReport.SetPrintOffset(0, 0)
        VPEReport.PenSize = 0

        Dim Logodatei As String = Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
        If Not System.IO.File.Exists(Logodatei) Then System.IO.File.WriteAllBytes(Logodatei, My.Resources.xXlogo)
        If System.IO.File.Exists(Logodatei) Then VPEReport.Picture(17.0, hoch, 19.0, VpeControl.VFREE, Logodatei)

        VPEReport.SetFont("Arial", 16)
        VPEReport.TextBold = True
        VPEReport.TextItalic = False
        VPEReport.TextAlignment = TextAlignment.Left
        VPEReport.WriteBox(links, hoch, re, VpeControl.VFREE, "Lagerzugang")
        hoch += VPEReport.nHeight + 1.0

        VPEReport.SetFont("Arial", 10)
        VPEReport.TextBold = False
        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Buchungsnummer:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Lagerzugang(1).LagerZugangsNummer.ToString)
        hoch += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Zugebucht von:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Lagerzugang(1).Bediener)
        hoch += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Zubuchungsdatum:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Lagerzugang(1).Datum.ToString("dd.MM.yyyy"))
        hoch += VPEReport.nHeight + 0.1
        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Lieferscheindatum:")
        ' Keeps the first ten characters. After a row is added this holds the picker's full
        ' date-and-time text; after a reprint it holds the stored dd.MM.yyyy date.
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Strings.Left(Lagerzugang(1).Lieferscheindatum, 10))
        hoch += VPEReport.nHeight + 0.1
        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Lieferscheinnummer:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Lagerzugang(1).Lieferscheinnummer & " ")
        hoch += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Lieferant:")
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Lagerzugang(1).Lieferant & " ")
        hoch += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Ziellager:")
        ' In a reprint this shows the placeholder label set by btn_Nachdruck_Click, because the
        ' table rows carry no store name.
        VPEReport.WriteBox(links + 5.0, hoch, 19.0, VpeControl.VFREE, Me.ComboBox_Lager.Text & " ")
        hoch += VPEReport.nHeight + 0.5

        VPEReport.SetFont("Arial", 8)
        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "[[Lagerzugänge werden mit PLUS und Lagerabgänge mit Minus gekennzeichnet. Lager 1,2 und 3 sind Werte nach der Buchung.]")
        hoch += VPEReport.nHeight + 0.5

        VPEReport.SetFont("Arial", 10)
        VPEReport.TextAlignment = TextAlignment.Left
        VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, "Artikelnr.")
        VPEReport.WriteBox(links + 2.5, hoch, 19.0, VpeControl.VFREE, "Artikelbezeichnung")
        VPEReport.TextAlignment = TextAlignment.Right
        VPEReport.WriteBox(links, hoch, re - 6.0, VpeControl.VFREE, "Menge")
        VPEReport.WriteBox(links, hoch, re - 4.0, VpeControl.VFREE, "Lager 1")
        VPEReport.WriteBox(links, hoch, re - 2.0, VpeControl.VFREE, "Lager 2")
        VPEReport.WriteBox(links, hoch, re, VpeControl.VFREE, "Lager 3")

        hoch += VPEReport.nHeight + 0.2
        hoch += 0.1
        VPEReport.Line(links, hoch, re, hoch)
        hoch += 0.1
        Dim Art As String = ""
        For p As Integer = 1 To 1000
            If Lagerzugang(p).Menge = 0 Or Lagerzugang(p).PLU = "" Then Continue For
            VPEReport.TextAlignment = TextAlignment.Left
            VPEReport.WriteBox(links, hoch, 19.0, VpeControl.VFREE, Lagerzugang(p).PLU)
            VPEReport.WriteBox(links + 2.5, hoch, 19.0, VpeControl.VFREE, Lagerzugang(p).Bezeichnung)
            VPEReport.TextAlignment = TextAlignment.Right
            VPEReport.WriteBox(links, hoch, re - 6.0, VpeControl.VFREE, FormatNumber(Lagerzugang(p).Menge, 2))
            ' A receipt only raises stock, so any store whose value changed gets a bold plus.
            If Not Lagerzugang(p).Lager1Nachher = Lagerzugang(p).Lager1Vorher Then
                VPEReport.TextBold = True
                Art = "+ "
            Else
                VPEReport.TextBold = False
                Art = ""
            End If
            VPEReport.WriteBox(links, hoch, re - 4.0, VpeControl.VFREE, Art + FormatNumber(Lagerzugang(p).Lager1Nachher, 2))
            If Not Lagerzugang(p).Lager2Nachher = Lagerzugang(p).Lager2Vorher Then
                VPEReport.TextBold = True
                Art = "+ "
            Else
                VPEReport.TextBold = False
                Art = ""
            End If
            VPEReport.WriteBox(links, hoch, re - 2.0, VpeControl.VFREE, Art + FormatNumber(Lagerzugang(p).Lager2Nachher, 2))
            If Not Lagerzugang(p).Lager3Nachher = Lagerzugang(p).Lager3Vorher Then
                VPEReport.TextBold = True
                Art = "+ "
            Else
                VPEReport.TextBold = False
                Art = ""
            End If
            VPEReport.WriteBox(links, hoch, re, VpeControl.VFREE, Art + FormatNumber(Lagerzugang(p).Lager3Nachher, 2))
            VPEReport.TextBold = False


            hoch += VPEReport.nHeight + 0.2
            ' Same page-break rule as the transfer report: past 24 cm, a note and a new page at
            ' 1.5 cm.
            If hoch > 24.0 Then
                VPEReport.WriteBox(links, hoch + 0.4, 19.0, VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
                hoch = 1.5
                VPEReport.PageBreak()
            End If


        Next

        hoch = 27
        VPEReport.TextBold = False
        VPEReport.SetFont("Arial", 8)
        VPEReport.TextAlignment = TextAlignment.Center
        VPEReport.WriteBox(links, hoch, re, VpeControl.VFREE, "TorleVia FlexX PRO ©" & Now.Year.ToString & " torlevia.at Software OG")


        VPEReport.WriteDoc(System.IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"))
        ZeigePDF(System.IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), VPEReport)

    End Sub

    Private Sub btn_Nachdruck_Click(sender As Object, e As EventArgs) Handles btn_Nachdruck.Click
        If Me.ComboBox_LagerZugaenge.Text = "" Then Exit Sub

        ReDim Lagerzugang(0 To 1000)
        ' The booking number is the text before " |". For "42 | ..." InStr returns 3, Left gives
        ' "42 " and CLng yields 42.
        Dim p As Integer = InStr(Me.ComboBox_LagerZugaenge.Text, " |")
        Lagerzugangsnummer = CLng(Strings.Left(Me.ComboBox_LagerZugaenge.Text, p))
        Dim objConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang.bfp") + "; Jet OLEDB:Database Password=;")

        Dim Command As New System.Data.OleDb.OleDbCommand
        Dim reader As OleDbDataReader
        Dim Z As Integer = 0

        Command.Connection = objConnection
        Command.CommandText = "SELECT * FROM Lagerzugang WHERE LagerZugangsNummer = " + Lagerzugangsnummer.ToString

        objConnection.Open()

        reader = Command.ExecuteReader()
        ' Rows fill the slots from 1 in reader order, so the header fields in slot 1 come from the
        ' first row returned.
        While reader.Read()
            Z = Z + 1
            Lagerzugang(Z).Art = CInt(reader("Art"))
            Lagerzugang(Z).Bediener = reader("Bediener").ToString
            Lagerzugang(Z).Bezeichnung = reader("Bezeichnung").ToString
            Lagerzugang(Z).Datum = CDate(reader("Datum"))
            Lagerzugang(Z).Gebinde = reader("Gebinde").ToString
            Lagerzugang(Z).Lager1Nachher = CDbl(reader("Lager1Nachher"))
            Lagerzugang(Z).Lager1Vorher = CDbl(reader("Lager1Vorher"))
            Lagerzugang(Z).Lager2Nachher = CDbl(reader("Lager2Nachher"))
            Lagerzugang(Z).Lager2Vorher = CDbl(reader("Lager2Vorher"))
            Lagerzugang(Z).Lager3Nachher = CDbl(reader("Lager3Nachher"))
            Lagerzugang(Z).Lager3Vorher = CDbl(reader("Lager3Vorher"))
            Lagerzugang(Z).LagerZugangsNummer = CLng(reader("LagerZugangsNummer"))
            Lagerzugang(Z).Lieferant = reader("Lieferant").ToString
            Lagerzugang(Z).Lieferscheindatum = reader("Lieferscheindatum").ToString
            Lagerzugang(Z).Lieferscheinnummer = reader("Lieferscheinnummer").ToString
            Lagerzugang(Z).Menge = CDbl(reader("Menge"))
            Lagerzugang(Z).PLU = reader("PLU").ToString
        End While
        reader.Close()
        objConnection.Close()

        ' The table rows carry no store name, so the report headers show this label instead.
        Me.ComboBox_Quelle.Text = "Lager X (Nachdruck)"
        Me.ComboBox_Ziel.Text = "Lager X (Nachdruck)"
        Me.ComboBox_Lager.Text = "Lager X (Nachdruck)"
        ' The Art of the first row picks the layout: 1 gives the transfer report, anything else
        ' the receipt report.
        If Lagerzugang(1).Art = 1 Then LagerUmbuchungDrucken() Else LagerZugangDrucken()
        ' Wipes the reprinted rows so they cannot be posted again, then reloads the form in
        ' receipt mode.
        ReDim Lagerzugang(0 To 1000)
        Me.ListView_ArtikelSuche.Items.Clear()
        frm_Lagerzugang_Load(sender, e)

    End Sub

    Private Sub Option_Lagerzugang_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button_Lagerzugang_Click(sender As Object, e As EventArgs) Handles Button_Lagerzugang.Click
        ' Moves the supplier panel to the place the transfer panel uses and highlights this mode's
        ' button. It then clears the header fields and sets the target store to Lager 1.
        Panel_Lieferant.Left = 11
        Panel_Lieferant.Top = 61
        Panel_Umbuchung.Visible = False
        Panel_Lieferant.Visible = True
        Button_Lagerumbuchung.BackColor = Color.White
        Button_Lagerumbuchung.ForeColor = Color.FromArgb(64, 64, 64)
        Button_Lagerzugang.BackColor = Color.Black
        Button_Lagerzugang.ForeColor = Color.White

        Label_Titel.Text = "Lagerzugang"
        btn_Durchfuehren.Text = " Lagerzugang durchführen und als PDF anzeigen"
        btn_LieferantenArtikelsuche.Enabled = True
        btn_AlleSuche.Enabled = True
        btn_MengeBuchen.Enabled = True
        TextBox_Suche.Enabled = True
        TextBox_Menge.Enabled = True
        Textbox_Lieferscheinnummer.Text = ""
        ComboBox_Lieferant.Text = ""
        DateTimePicker1.Value = Now
        ComboBox_Lager.Text = "Lager 1"
        Me.TextBox_Suche.Focus()

    End Sub

    Private Sub Button_Lagerumbuchung_Click(sender As Object, e As EventArgs) Handles Button_Lagerumbuchung.Click
        Panel_Umbuchung.Left = 11
        Panel_Umbuchung.Top = 61
        Panel_Lieferant.Visible = False
        Panel_Umbuchung.Visible = True
        Button_Lagerumbuchung.BackColor = Color.Black
        Button_Lagerumbuchung.ForeColor = Color.White
        Button_Lagerzugang.BackColor = Color.White
        Button_Lagerzugang.ForeColor = Color.FromArgb(64, 64, 64)
        Label_Titel.Text = "Lagerumbuchung"
        btn_Durchfuehren.Text = " Umbuchung durchführen und als PDF anzeigen"
        btn_LieferantenArtikelsuche.Enabled = True
        btn_AlleSuche.Enabled = True
        btn_MengeBuchen.Enabled = True
        TextBox_Suche.Enabled = True
        TextBox_Menge.Enabled = True
        ' Fills the delivery note and supplier with "Umbuchung", so the missing-number prompt does
        ' not appear and the rows record this text. The default move is from Lager 2 to Lager 1.
        Textbox_Lieferscheinnummer.Text = "Umbuchung"
        ComboBox_Lieferant.Text = "Umbuchung"
        DateTimePicker1.Value = Now
        ComboBox_Quelle.Text = "Lager 2"
        ComboBox_Ziel.Text = "Lager 1"
        Me.TextBox_Suche.Focus()

    End Sub

    Private Sub TextBox_Suche_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Suche.TextChanged

    End Sub
End Class
