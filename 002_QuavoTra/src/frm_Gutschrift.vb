' Copies the sales rows of an existing invoice from the Umsaetze table of the Jet database into
' the article list of a free table or customer slot, either as a credit with negated quantities or
' as a recall with unchanged quantities. Load fills the combo box with free slots and shows the
' last invoice number. Both buttons then follow the same sequence: validate input, reload the
' table database, check and lock the slot, read the rows, release the lock on error or no match,
' otherwise fill the slot header, save it, log it and close. The methods share the module-level
' Tischliste, TischArtikelListe and Tischnummer. KeyUp can replace a scanned booking number with
' its invoice number before either button is pressed.
Option Compare Text
Imports System.IO

Public Class frm_Gutschrift
    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        '// Steuerknopf für das Verlassen des Fensters.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates a credit. Each invoice row is copied with its quantity negated, so the stored Summe
    ''' is negative. For example, a row of 2 × 3.50 becomes Menge -2 and adds -7.00.
    ''' </summary>
    Private Sub btn_RechnungDrucken_Click(sender As Object, e As EventArgs) Handles btn_RechnungDrucken.Click
        '// Fügt eine Gutschrift auf einen leeren Tisch.

        '// Rechnungsnummer und Buchungsnummer überprüfen:
        If Not IsNumeric(TextBox_Rechnungsnummer.Text) Then : MessageboxSelf("Die Rechnungsnummer ist nicht numerisch!", "Nicht vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub : End If
        ' OrElse lets CDbl run only on numeric text. A value of 0 is rejected here, and 0 is also
        ' what Load puts into the box when no slot is free.
        If Not IsNumeric(ComboBox_Tischnummer.Text) OrElse CDbl(ComboBox_Tischnummer.Text) < 1 Then : MessageboxSelf("Die Buchungs- oder Tischnummer ist nicht numerisch oder < 1!", "Nicht vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub : End If
        ' The upper bound is exclusive, so valid numbers run from 1 to MaxTischAnzahlEver - 1.
        ' This is the same range that Load offers.
        If CInt(ComboBox_Tischnummer.Text) >= MaxTischAnzahlEver Then : MessageboxSelf("Die Buchungs- bzw. Tischnummer übersteigt die maximale System-Tischnummernanzahl (" & MaxTischAnzahlEver - 1 & ") und wird daher nicht geändert!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End If

        '// Tisch freimachen:
        LadeTischDatenbank(0) : Tischnummer = CInt(ComboBox_Tischnummer.Text)
        ' The table database is reloaded just before this test so changes from other stations are
        ' seen. A slot counts as free only when it is unlocked, has a zero sum and is not
        ' occupied, which is the same test Load uses.
        If Tischliste(Tischnummer).Gesperrt Or Tischliste(Tischnummer).Summe <> 0 Or Tischliste(Tischnummer).belegt Then : MessageboxSelf($"Die Tischnummer {Tischnummer} ist durch eine andere Station gesperrt!", "Tisch gesperrt", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End If
        ' The slot is locked before it is filled. Every early exit below releases the lock again.
        SperreTischNummer(Tischnummer, True, "")
        ' Loads the slot's current contents into TischArtikelListe. The invoice rows below are
        ' written from index 1 onward over those entries.
        LadeTischInhalt(Tischnummer, False)

        '// Daten laden und speichern.
        Dim Positionscount As Integer = 1, Summe As Double = 0, Rechnungsnummer As Long = 0
        ' This is the same database file that KeyUp searches and whose last invoice number Load
        ' displays.
        Dim strang As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.bfp") & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";"
        Dim Con As New OleDb.OleDbConnection(strang), Com As New OleDb.OleDbCommand, Lez As OleDb.OleDbDataReader
        ' OleDb binds parameters by position, so the name "?" only marks the slot. The invoice
        ' number is passed as a Double.
        Com.Connection = Con : Com.CommandText = "SELECT * FROM Umsaetze WHERE Rechnungsnummer=?" : Com.Parameters.AddWithValue("?", CDbl(TextBox_Rechnungsnummer.Text))
        Try
        ' The connection is opened inside the Try, so a failure to open also reaches the Catch
        ' block, which releases the lock.
        Con.Open() : Lez = Com.ExecuteReader
        ' Each matching row fills one article entry, starting at index 1 and continuing in reader
        ' order.
        Do While Lez.Read
            ' This is overwritten by every row. It stays 0 only when no row matched, and the check
            ' below uses that as the "not found" marker.
            Rechnungsnummer = CLng(Lez.Item("Rechnungsnummer"))
            TischArtikelListe(Positionscount).Bezeichnung = CStr(Lez.Item("Bezeichnung"))
            TischArtikelListe(Positionscount).Artikelnummer = CStr(Lez.Item("PLU"))
            TischArtikelListe(Positionscount).Menge = CDbl(Lez.Item("Menge"))
            ' The negation turns the copied sale into a credit. It also makes the product added to
            ' Summe on the next lines negative.
            TischArtikelListe(Positionscount).Menge = TischArtikelListe(Positionscount).Menge * -1
            TischArtikelListe(Positionscount).Preis = CDbl(Lez.Item("Verkaufspreis"))
            Summe += TischArtikelListe(Positionscount).Preis * TischArtikelListe(Positionscount).Menge
            TischArtikelListe(Positionscount).Steuer = CDbl(Lez.Item("Steuer"))
            TischArtikelListe(Positionscount).Zusatztext = $"(aus Rechnung {Rechnungsnummer})"
            ' InterneID numbers the positions 1, 2, 3… in read order. Every position gets
            ' InterneSubID -1 and Untertisch 0.
            TischArtikelListe(Positionscount).InterneSubID = -1 : TischArtikelListe(Positionscount).InterneID = Positionscount
            TischArtikelListe(Positionscount).Untertisch = 0
            TischArtikelListe(Positionscount).Artikelgruppe = CStr(Lez.Item("Artikelgruppe"))
            TischArtikelListe(Positionscount).Normalpreis = CDbl(Lez.Item("Normalpreis"))
            TischArtikelListe(Positionscount).Normalsteuer = CDbl(Lez.Item("Steuer")) '// Annahme.
            TischArtikelListe(Positionscount).Einkaufspreis = CDbl(Lez.Item("Einkaufspreis"))
            TischArtikelListe(Positionscount).NormalBezeichnung = CStr(Lez.Item("Bezeichnung"))
            Positionscount += 1
        Loop : Lez.Close() : Con.Close()
        Catch ex As Exception
            ' Releases the lock taken above so the slot stays usable after a read failure.
            Con.Close() : SperreTischNummer(Tischnummer, False, "")
            MessageboxSelf("Die Rechnung konnte nicht gelesen werden: " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End Try
        ' No matching row was found. The lock is released and nothing in the slot header is
        ' changed.
        If Rechnungsnummer = 0 Then
            MessageboxSelf("Rechnung " & TextBox_Rechnungsnummer.Text & " wurde im System nicht gefunden!", "Ungülige Rechnungsnummer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SperreTischNummer(Tischnummer, False, "") : Exit Sub
        End If
        ' Gesperrt is cleared directly in the record. SchreibeTischDatenbank persists this
        ' together with the other header fields.
        Tischliste(Tischnummer).Summe = Summe : Tischliste(Tischnummer).belegt = True : Tischliste(Tischnummer).Gesperrt = False
        Tischliste(Tischnummer).BedienerIndex = BedienerIndex : Tischliste(Tischnummer).BedienerName = Bediener(BedienerIndex).Name
        ' The timestamp gives 12 digits, and the table number is appended. Table 7 therefore
        ' yields 13 characters and table 12 yields 14. Because of this length, KeyUp can recognise
        ' these IDs.
        Tischliste(Tischnummer).Buchungs_ID = Now.ToString("yyMMddHHmmss") & Tischnummer.ToString
        Tischliste(Tischnummer).Erstellungsdatum = Now : Tischliste(Tischnummer).Kundenname = "" : Tischliste(Tischnummer).Kundennummer = ""
        Tischliste(Tischnummer).MultiTisch = False : Tischliste(Tischnummer).Ausgabenummer = 0 : Tischliste(Tischnummer).LetzteAenderung = Now
        ' Runs before both saves, so anything it changes in the article list or header is included
        ' in what is stored.
        frm_buchen.NeueArtikelVerarbeiten(Tischnummer)
        SpeichereTischInhalt(Tischnummer)
        SchreibeTischDatenbank(Tischnummer)

        '// Änderungsprotokoll
        SchreibeAenderungsProtokollEintrag(11, Summe, BedienerIndex, Tischnummer, "Gutschrift aus: " & TextBox_Rechnungsnummer.Text, Tischliste(Tischnummer).Buchungs_ID, 0L)

        '// Meldung anzeigen.
        Select Case My.Settings.Handelskassenmodus
            ' Modes 0 to 2 report a table and mode 3 reports a customer. For any other mode value
            ' no message is shown, but the form still closes.
            Case = 0, 1, 2
                MessageboxSelf($"Die Gutschrift wurde auf Tischnummer {Tischnummer} abgelegt!", "Gutschrift erstellt", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case = 3
                MessageboxSelf($"Die Gutschrift wurde auf Kunde {Tischnummer} abgelegt!", "Gutschrift erstellt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select

        '// Liste aktualiseren.
        LadeTischListeNachBackoffice = True : Me.Close()
    End Sub

    Private Sub frm_Gutschrift_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help behaviour. The form's name selects the help
        ' topic, and the cursor is reset afterwards.
        e.Cancel = True : ZeigeHilfe(Me.Name) : Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Offers only slots that are currently free and preselects the lowest one.
    ''' </summary>
    Private Sub frm_Gutschrift_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '// Liefert alle freien Tische aus.
        LadeTischDatenbank(0) : Dim ErsterFreierTisch As Integer = 0
        ' The slot range depends on Handelskassenmodus. Table modes offer every valid number,
        ' while customer mode offers only slots 1 to 6.
        Select Case My.Settings.Handelskassenmodus
            Case = 0, 1, 2 '// Tisch.
                Label_TischOderKunde.Text = "Tischnummer:"
                ComboBox_Tischnummer.Items.Clear()
                For Index As Integer = 1 To MaxTischAnzahlEver - 1
                    ' Uses the same free-slot test as the button handlers, so the list and the
                    ' later check agree at the moment of loading.
                    If Tischliste(Index).Summe = 0 And Not Tischliste(Index).Gesperrt And Not Tischliste(Index).belegt Then
                        If ErsterFreierTisch = 0 Then : ErsterFreierTisch = Index : End If
                        ComboBox_Tischnummer.Items.Add(Index.ToString)
                    End If
                Next
            Case = 3 '// Kunden.
                Label_TischOderKunde.Text = "Kunde:"
                ' Customer mode does not clear Items before adding to the list.
                For Index As Integer = 1 To 6
                    If Tischliste(Index).Summe = 0 And Not Tischliste(Index).Gesperrt And Not Tischliste(Index).belegt Then
                        If ErsterFreierTisch = 0 Then : ErsterFreierTisch = Index : End If
                        ComboBox_Tischnummer.Items.Add(Index.ToString)
                    End If
                Next
        End Select
        ' When no slot is free, ErsterFreierTisch stays 0 and the box shows "0", which both button
        ' handlers reject.
        ComboBox_Tischnummer.Text = ErsterFreierTisch.ToString

        '// Letzte Rechnungsnummer:
        lbl_lastrecnumber.Text = GetLastRechNr("Umsaetze.bfp").ToString
    End Sub

    ''' <summary>
    ''' Opens the receipt search modally. This form only continues once the search window closes.
    ''' </summary>
    Private Sub btn_belegsuche_Click(sender As Object, e As EventArgs) Handles btn_belegsuche.Click
        '// Öffnet die Belegsuche.
        frm_belegsuche.ShowDialog()
    End Sub

    Private Sub TextBox_Rechnungsnummer_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Rechnungsnummer.KeyUp
        ' Enter with more than 12 characters is taken as a scanned booking number, not an invoice
        ' number: 12 time stamp digits and the table number, e.g. 13 characters for table 7.
        ' The text is compared as a string against Buchungsnummer.
        If e.KeyCode = Keys.Enter And TextBox_Rechnungsnummer.Text.Length > 12 Then
            '// Barcode vermutlich, checken.
            Dim SucheRechnung As String = ""
            Dim strang As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.bfp") & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";"
            Dim Con As New OleDb.OleDbConnection(strang), Com As New OleDb.OleDbCommand, Lez As OleDb.OleDbDataReader
            ' The booking number is matched as text, so leading zeros and the full string must be
            ' identical.
            Com.Connection = Con : Com.CommandText = "SELECT * FROM Rechnungen WHERE Buchungsnummer=?" : Com.Parameters.AddWithValue("?", TextBox_Rechnungsnummer.Text)
            Con.Open() : Lez = Com.ExecuteReader
            ' If several invoices carry the same booking number, the last row read wins.
            Do While Lez.Read : SucheRechnung = CStr(Lez.Item("Rechnungsnummer")) : Loop
            Lez.Close() : Con.Close()
            ' An unknown booking number empties the box. The next button press then stops at the
            ' IsNumeric check instead of looking up the long scanned number as an invoice.
            If SucheRechnung <> "" Then : TextBox_Rechnungsnummer.Text = SucheRechnung : Else : TextBox_Rechnungsnummer.Text = "" : End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a recall. The flow matches the credit handler, but quantities keep their stored
    ''' sign, so Summe is positive. For example, 2 × 3.50 adds +7.00. The log text also differs.
    ''' </summary>
    Private Sub Button_Wiedervorlage_Click(sender As Object, e As EventArgs) Handles Button_Wiedervorlage.Click
        '// Wiedervorlage für Tisch/Kunde durchführen.
        If Not IsNumeric(TextBox_Rechnungsnummer.Text) Then : MessageboxSelf("Die Rechnungsnummer ist nicht numerisch!", "Nicht vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub : End If
        If Not IsNumeric(ComboBox_Tischnummer.Text) OrElse CDbl(ComboBox_Tischnummer.Text) < 1 Then : MessageboxSelf("Die Buchungs- oder Tischnummer ist nicht numerisch oder < 1!", "Nicht vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub : End If
        If CInt(ComboBox_Tischnummer.Text) >= MaxTischAnzahlEver Then : MessageboxSelf("Die Buchungs- bzw. Tischnummer übersteigt die maximale System-Tischnummernanzahl (" & MaxTischAnzahlEver - 1 & ") und wird daher nicht geändert!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End If

        '// Tisch freimachen:
        LadeTischDatenbank(0) : Tischnummer = CInt(ComboBox_Tischnummer.Text)
        ' Uses the same free-slot test as the credit handler. The lock below is released on every
        ' early exit.
        If Tischliste(Tischnummer).Gesperrt Or Tischliste(Tischnummer).Summe <> 0 Or Tischliste(Tischnummer).belegt Then : MessageboxSelf($"Die Tischnummer {Tischnummer} ist durch eine andere Station gesperrt!", "Tisch gesperrt", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End If
        SperreTischNummer(Tischnummer, True, "")
        LadeTischInhalt(Tischnummer, False)

        '// Daten laden und speichern.
        Dim Positionscount As Integer = 1, Summe As Double = 0, Rechnungsnummer As Long = 0
        Dim strang As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.bfp") & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";"
        Dim Con As New OleDb.OleDbConnection(strang), Com As New OleDb.OleDbCommand, Lez As OleDb.OleDbDataReader
        Com.Connection = Con : Com.CommandText = "SELECT * FROM Umsaetze WHERE Rechnungsnummer=?" : Com.Parameters.AddWithValue("?", CDbl(TextBox_Rechnungsnummer.Text))
        Try
        Con.Open() : Lez = Com.ExecuteReader
        Do While Lez.Read
            Rechnungsnummer = CLng(Lez.Item("Rechnungsnummer"))
            TischArtikelListe(Positionscount).Bezeichnung = CStr(Lez.Item("Bezeichnung"))
            TischArtikelListe(Positionscount).Artikelnummer = CStr(Lez.Item("PLU"))
            TischArtikelListe(Positionscount).Menge = CDbl(Lez.Item("Menge"))
            ' The quantity keeps its stored sign, so the slot reproduces the original invoice
            ' instead of reversing it.
            TischArtikelListe(Positionscount).Menge = TischArtikelListe(Positionscount).Menge '// Abgeändert von: * -1
            TischArtikelListe(Positionscount).Preis = CDbl(Lez.Item("Verkaufspreis"))
            Summe += TischArtikelListe(Positionscount).Preis * TischArtikelListe(Positionscount).Menge
            TischArtikelListe(Positionscount).Steuer = CDbl(Lez.Item("Steuer"))
            TischArtikelListe(Positionscount).Zusatztext = $"(aus Rechnung {Rechnungsnummer})"
            TischArtikelListe(Positionscount).InterneSubID = -1 : TischArtikelListe(Positionscount).InterneID = Positionscount
            TischArtikelListe(Positionscount).Untertisch = 0
            TischArtikelListe(Positionscount).Artikelgruppe = CStr(Lez.Item("Artikelgruppe"))
            TischArtikelListe(Positionscount).Normalpreis = CDbl(Lez.Item("Normalpreis"))
            TischArtikelListe(Positionscount).Normalsteuer = CDbl(Lez.Item("Steuer")) '// Annahme.
            TischArtikelListe(Positionscount).Einkaufspreis = CDbl(Lez.Item("Einkaufspreis"))
            TischArtikelListe(Positionscount).NormalBezeichnung = CStr(Lez.Item("Bezeichnung"))
            Positionscount += 1
        Loop : Lez.Close() : Con.Close()
        Catch ex As Exception
            ' Releases the lock so a failed read leaves the slot free for other stations.
            Con.Close() : SperreTischNummer(Tischnummer, False, "")
            MessageboxSelf("Die Rechnung konnte nicht gelesen werden: " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End Try
        If Rechnungsnummer = 0 Then
            MessageboxSelf("Rechnung " & TextBox_Rechnungsnummer.Text & " wurde im System nicht gefunden!", "Ungülige Rechnungsnummer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SperreTischNummer(Tischnummer, False, "") : Exit Sub
        End If
        Tischliste(Tischnummer).Summe = Summe : Tischliste(Tischnummer).belegt = True : Tischliste(Tischnummer).Gesperrt = False
        Tischliste(Tischnummer).BedienerIndex = BedienerIndex : Tischliste(Tischnummer).BedienerName = Bediener(BedienerIndex).Name
        ' Uses the same 12-digit timestamp plus table number as the credit handler, which keeps
        ' IDs from both handlers in the format KeyUp expects.
        Tischliste(Tischnummer).Buchungs_ID = Now.ToString("yyMMddHHmmss") & Tischnummer.ToString
        Tischliste(Tischnummer).Erstellungsdatum = Now : Tischliste(Tischnummer).Kundenname = "" : Tischliste(Tischnummer).Kundennummer = ""
        Tischliste(Tischnummer).MultiTisch = False : Tischliste(Tischnummer).Ausgabenummer = 0 : Tischliste(Tischnummer).LetzteAenderung = Now
        ' Called before both saves so its changes to the article list are stored along with the
        ' rest.
        frm_buchen.NeueArtikelVerarbeiten(Tischnummer)
        SpeichereTischInhalt(Tischnummer)
        SchreibeTischDatenbank(Tischnummer)

        '// Änderungsprotokoll
        SchreibeAenderungsProtokollEintrag(11, Summe, BedienerIndex, Tischnummer, "Wiedervorlage von: " & TextBox_Rechnungsnummer.Text, Tischliste(Tischnummer).Buchungs_ID, 0L)

        '// Meldung anzeigen.
        Select Case My.Settings.Handelskassenmodus
            ' Uses the same mode split as the credit message. Unlisted modes show nothing, but the
            ' slot is already saved at this point.
            Case = 0, 1, 2
                MessageboxSelf($"Die Wiedervorlage wurde auf Tischnummer {Tischnummer} abgelegt!", "Wiedervorlage erstellt", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case = 3
                MessageboxSelf($"Die Wiedervorlage wurde auf Kunde {Tischnummer} abgelegt!", "Wiedervorlage erstellt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select

        '// Liste aktualiseren.
        LadeTischListeNachBackoffice = True : Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the on-screen keyboard for entering invoice or slot numbers without a physical
    ''' keyboard.
    ''' </summary>
    Private Sub OnScreenTastaturStartenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnScreenTastaturStartenToolStripMenuItem.Click
        ZeigeOnScreenTastatur()
    End Sub
End Class
