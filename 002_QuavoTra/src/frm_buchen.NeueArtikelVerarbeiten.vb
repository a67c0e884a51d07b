' Commits a table's pending article changes. For each line it takes the difference between the
' current quantity and the quantity already booked. It can ask for a cancellation reason and merge
' identical lines, then assigns a pickup number. It logs each difference to the Protokoll
' database, adjusts stock through article recipes, sends receipts to the active printers and
' writes lines routed to a remote display into the Ferndisplay database. All steps work on the
' shared Tischliste and TischArtikelListe arrays and on My.Settings, and Option Compare Text makes
' every string comparison here case-insensitive, including article numbers and the "Ferndisplay"
' prefix test.
Option Compare Text
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports DPUruNet
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Bytescout.BarCode
Imports System.Data.OleDb
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TiN selects the Tischliste entry for the booking ID and pickup number, while the article
    ''' lines always come from TischArtikelListe and several writes use Tischnummer.
    ''' </summary>
    Public Sub NeueArtikelVerarbeiten(ByVal TiN As Integer)
        ' With no booking ID there is nothing to commit, so the customer and operator fields of
        ' the Tischnummer entry are cleared, its table file is deleted and the table database is
        ' rewritten before returning.
        If Tischliste(TiN).Buchungs_ID = "" Then
            Tischliste(Tischnummer).Kundennummer = ""
            Tischliste(Tischnummer).Kundenname = ""
            Tischliste(Tischnummer).BedienerName = ""
            Call LoescheTischFile(Tischnummer)
            Call SchreibeTischDatenbank(Tischnummer)
            Exit Sub
        End If
        Dim NochNichtGedruckteMenge As Double
        Dim BuchungNeueArtikelnummern As Boolean = False
        Dim SnackPos As Integer = 0
        Dim MussDruckerSteuern As Boolean = False

        ' Scans slots 1 to 1000 once. MussDruckerSteuern records whether any line still has a
        ' quantity, and BuchungNeueArtikelnummern records whether any line differs from its booked
        ' quantity.
        For ii = 1 To 1000
            TischArtikelListe(ii).AngezeigtTemp = False
            If TischArtikelListe(ii).Menge <> 0 Then MussDruckerSteuern = True
            If TischArtikelListe(ii).Menge <> TischArtikelListe(ii).MengeSchonGebucht Then
                NochNichtGedruckteMenge = TischArtikelListe(ii).Menge - TischArtikelListe(ii).MengeSchonGebucht
                BuchungNeueArtikelnummern = True
            End If
            ' SnackPos ends as the highest slot with an article number, and every later pass stops
            ' there; slots above it are not looked at again.
            If TischArtikelListe(ii).Artikelnummer <> "" Then SnackPos = ii
        Next

        ' When every line matches its booked quantity, nothing is logged, printed or deducted.
        If BuchungNeueArtikelnummern = False Then Exit Sub

        ' Cancellation reasons are asked only when the setting is on, the call is not from a PDA
        ' and the credit form is hidden.
        If My.Settings.Stornogrund = True And KommtVonPDA = False And frm_Gutschrift.Visible = False Then
            Dim ssGrund As String = ""
            For yu As Integer = 1 To SnackPos
                ' A current quantity below the booked one means part of the line was cancelled,
                ' e.g. booked 3, now 1 gives a prompt for "2x".
                If TischArtikelListe(yu).Menge < TischArtikelListe(yu).MengeSchonGebucht Then
                    ' Only lines with InterneSubID -1 or 0 are prompted, and vouchers and the
                    ' KKPUNKT line are skipped.
                    If (TischArtikelListe(yu).InterneSubID = -1 Or TischArtikelListe(yu).InterneSubID = 0) And TischArtikelListe(yu).Gutschein = False And TischArtikelListe(yu).Artikelnummer <> "KKPUNKT" Then
                        Dim Mengel As Double = TischArtikelListe(yu).MengeSchonGebucht - TischArtikelListe(yu).Menge
                        Call ZeigeOnScreenTastatur()
                        ' ssGrund is passed back as the default, so each later prompt starts with
                        ' the reason typed for the previous line.
                        ssGrund = InputboxSelf("Bitte geben Sie den Stornogrund für Storno von " & vbNewLine & vbNewLine & vbNewLine & Mengel.ToString & "x " & TischArtikelListe(yu).Bezeichnung & " ein:", "Stornogrund erforderlich", ssGrund, False)
                        ssGrund = EntferneSonderzeichen(ssGrund)
                        Call VerbergeOnScreenTastatur()
                        ' The reason is stored by appending it to the line's description, so it
                        ' reaches the protocol, printers and display together with the name.
                        TischArtikelListe(yu).Bezeichnung = Trim(TischArtikelListe(yu).Bezeichnung & " Grund:" & ssGrund)
                    End If
                End If
            Next
        End If
        '************************Artikel kummulieren
        If My.Settings.ArtikelKumuliertSenden = True Then
            ' Compares each pair once (zz2 > zz) and folds the later line into the earlier one
            ' when all listed fields match.
            For zz = 0 To SnackPos
                If TischArtikelListe(zz).Artikelnummer <> "" Then
                    For zz2 = zz + 1 To SnackPos
                        If TischArtikelListe(zz).Artikelnummer = TischArtikelListe(zz2).Artikelnummer And TischArtikelListe(zz).Untertisch = TischArtikelListe(zz2).Untertisch And TischArtikelListe(zz).Preis = TischArtikelListe(zz2).Preis And
                    TischArtikelListe(zz).Bezeichnung = TischArtikelListe(zz2).Bezeichnung And TischArtikelListe(zz).Steuer = TischArtikelListe(zz2).Steuer And TischArtikelListe(zz).Zusatztext = TischArtikelListe(zz2).Zusatztext And
                    TischArtikelListe(zz).Speisenfolge = TischArtikelListe(zz2).Speisenfolge Then
                            ' Modifier lines and lines with any InterneSubID other than -1 are
                            ' never merged, and a line cleared by LoescheZeile gets InterneSubID
                            ' 0, so it cannot match again.
                            If TischArtikelListe(zz).Modifyer = False And TischArtikelListe(zz2).Modifyer = False And TischArtikelListe(zz2).InterneSubID = -1 And TischArtikelListe(zz).InterneSubID = -1 Then
                                ' The target must still have an unbooked difference. Both
                                ' quantities are added, so the difference carries over, e.g. 2/0
                                ' plus 1/0 becomes 3/0 and the second slot is emptied.
                                If TischArtikelListe(zz).MengeSchonGebucht <> TischArtikelListe(zz).Menge Then
                                    TischArtikelListe(zz).Menge += TischArtikelListe(zz2).Menge
                                    TischArtikelListe(zz).MengeSchonGebucht += TischArtikelListe(zz2).MengeSchonGebucht
                                    Call LoescheZeile(zz2)
                                End If
                            End If
                        End If
                    Next
                Else
                End If
            Next
        End If
        '************************Artikel kummulieren ende

        If PDASync = False Or (PDASync = True And My.Settings.XPLOREKeineAusgabenummern = False) Then
            ' A pickup number is drawn only once per table, while the table's number is still 0.
            If My.Settings.AusgabenummerZeigen = True And Tischliste(TiN).Ausgabenummer = 0 Then
                ' The stored counter goes up by one. When it reaches 1000 it is reset to 0, so the
                ' next table gets 1, and the table number itself can still be 1000.
                Tischliste(TiN).Ausgabenummer = My.Settings.Ausgabenummer + 1
                My.Settings.Ausgabenummer = Tischliste(TiN).Ausgabenummer
                If My.Settings.Ausgabenummer = 1000 Then My.Settings.Ausgabenummer = 0
                ' The prefix is added only to the table's copy, so the stored counter keeps
                ' counting without it, and the setting is saved at once.
                Tischliste(TiN).Ausgabenummer += My.Settings.KassenNrPrefixAusgabe
                My.Settings.Save()
            End If
        End If

        '****************************************************************
        Dim mydb As String

        Dim objCommand As OleDbCommand
        ' Opened before the Try, and the Finally then closes it after all inserts, even if one of
        ' them throws.
        Dim objConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Protokoll.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        objCommand = New OleDbCommand
        objConnection.Open()
        Try
        Dim Eintrag As String = ""

        Dim SummeBuchung As Double = 0

        Dim BedienerNameTemp As String
        BedienerNameTemp = Bediener(BedienerIndex).Name
        ' Protocol entries from a PDA sync carry the mobile ID after the operator name, while the
        ' display rows below use the plain name.
        If PDASync = True Then
            BedienerNameTemp += " " & GlobalMobileID
        End If

        For b = 1 To SnackPos
            Dim MengeProtokoll As Double = TischArtikelListe(b).Menge - TischArtikelListe(b).MengeSchonGebucht
            If MengeProtokoll <> 0 Then
                Dim EintragArt As Integer
                ' Entry type 11 marks a reduction and 10 an addition. The sum is difference times
                ' price, e.g. -2 at 3.50 gives -7.
                If MengeProtokoll < 0 Then
                    EintragArt = 11
                Else
                    EintragArt = 10
                End If
                SummeBuchung = MengeProtokoll * TischArtikelListe(b).Preis
                ' Logeintrag holds "#" plus the sub-table number when the line belongs to one, and
                ' is empty otherwise.
                If TischArtikelListe(b).Untertisch <> 0 Then
                    Eintrag = "#" & TischArtikelListe(b).Untertisch.ToString
                Else
                    Eintrag = ""
                End If
                ' OleDb binds the ? placeholders by position, so the four AddWithValue calls must
                ' stay in the order PLU, Bezeichnung, Bediener, Logeintrag.
                mydb = "INSERT INTO Protokoll (Datum, PLU, Bezeichnung, Menge, Preis, Tisch, Eintragart, Summe, Bediener, Logeintrag, Buchungsnummer, Rechnungsnummer) values ('" & Now.ToString & "',?,?,'" & MengeProtokoll.ToString & "','" & TischArtikelListe(b).Preis.ToString & "','" & Tischnummer.ToString & "','" & EintragArt.ToString & "','" & SummeBuchung.ToString & "',?,?,'" & Tischliste(TiN).Buchungs_ID & "',0);"
                objCommand = New OleDbCommand(mydb, objConnection)
                objCommand.Parameters.AddWithValue("@PLU", TischArtikelListe(b).Artikelnummer & "")
                ' Description and extra text are joined, trimmed and cut to 255 characters.
                objCommand.Parameters.AddWithValue("@Bezeichnung", Strings.Left(Trim(TischArtikelListe(b).Bezeichnung & " " & TischArtikelListe(b).Zusatztext), 255))
                objCommand.Parameters.AddWithValue("@Bediener", BedienerNameTemp & "")
                objCommand.Parameters.AddWithValue("@Logeintrag", Eintrag)
                objCommand.ExecuteNonQuery()
            End If
        Next
        Finally
            objConnection.Close()
        End Try

        For b = 1 To SnackPos
            Dim MengeFuerRezeptur As Double = TischArtikelListe(b).Menge - TischArtikelListe(b).MengeSchonGebucht
            ' Stock moves by the negative difference, so an addition lowers stock and a
            ' cancellation puts it back.
            If CDbl(MengeFuerRezeptur) <> 0 Then
                Call LadeArtikelRezeptur(TischArtikelListe(b).Artikelnummer)
                ' LadeArtikelRezeptur fills Rezepturen from index 1. More than one loaded entry
                ' means a recipe, and its components are deducted instead of the article.
                If MaxRezepturenLoaded > 1 Then
                    For ii As Integer = 1 To MaxRezepturenLoaded - 1
                        ' RezepturMenge counts per 100 units sold, e.g. 50 with a difference of 2
                        ' deducts 1 from the component in its own warehouse.
                        Call ArtikelLagerstandAendern(Rezepturen(ii).RezepturArtikelnummer, (Rezepturen(ii).RezepturMenge / 100) * MengeFuerRezeptur * -1, Rezepturen(ii).Lager)
                    Next
                Else
                    ' Without a recipe, the article itself is deducted from warehouse 1.
                    Call ArtikelLagerstandAendern(TischArtikelListe(b).Artikelnummer, MengeFuerRezeptur * -1, 1)
                End If

            End If
        Next
        '************************************************************
        'hier den Drucker ansteuern
        '************************************************************
        If My.Settings.Belegdruck = False Then Exit Sub
        ' With Belegdruck off, the method has already returned, so neither printers, the display
        ' table nor the final table reset run. Otherwise each active printer slot 0 to 256 gets a
        ' receipt for table TiN.
        For p = 0 To 256
            If DruckerHardware(p).aktiv = True Then
                Call BonAufFolgendenDruckerAusgeben(DruckerHardware(p).Druckername, TiN, p)
            End If
        Next
        '*****************************************
        ' die Felder in die beschreibbare Tabelle schreiben
        Dim MobileKennungP As String
        Dim ZielDatenbankTabellePDA2 As String = FlexX_Datenverzeichnis & "Ferndisplay.bfp"
        ' This database is opened with an empty password, unlike the protocol database.
        Dim VerbindungZeichenkettePDA2 As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ZielDatenbankTabellePDA2 & "; Jet OLEDB:Database Password=;"
        Dim VerbindungPDA2 As New OleDbConnection(VerbindungZeichenkettePDA2)
        Dim BefehlPDA2 As New OleDbCommand
        VerbindungPDA2.Open()
        MobileKennungP = ""
        For i = 1 To SnackPos
            Dim MengePDA2 As Double = TischArtikelListe(i).Menge - TischArtikelListe(i).MengeSchonGebucht
            ' A line goes to the remote display when its first printer name starts with
            ' "Ferndisplay". The check for the second printer below can insert a second row for
            ' the same line.
            If MengePDA2 <> 0 And Strings.Left(TischArtikelListe(i).Drucker1, 11) = "Ferndisplay" Then

                Dim SQLBefehlPDA2 As String
                Dim BezeichnungPDA2 As String
                ' Logeintrag holds "#!" plus the handwriting image name when there is one, and the
                ' station ID otherwise.
                If TischArtikelListe(i).HandschriftlichBildName <> "" Then
                    MobileKennungP = "#!" & TischArtikelListe(i).HandschriftlichBildName
                Else
                    MobileKennungP = My.Settings.Stationskennung
                End If
                ' Without display activation the row gets " DEMO" in its description and a fixed
                ' quantity of 5, whatever the real difference.
                If My.Settings.FerndisplayAktivierung = False Then
                    BezeichnungPDA2 = Trim(TischArtikelListe(i).Bezeichnung & " " & TischArtikelListe(i).Zusatztext & " DEMO")
                    SQLBefehlPDA2 = "INSERT INTO Ferndisplay (Datum, Checkindatum, FertigDatum, PLU, Bezeichnung, Menge, Preis, Speisenfolge, InterneID, InterneSubID, Tisch, Untertisch, Bediener, Logeintrag, Buchungsnummer, Ferndisplaykennung, Ausgestrichen, NichtMehrSichtbar, Ausgabenummer) values ('" & Now.ToString & "','" & Now.ToString & "','" & Now.ToString & "',?,?,'" & 5 & "','" & TischArtikelListe(i).Preis.ToString & "',?,'" & TischArtikelListe(i).InterneID.ToString & "','" & TischArtikelListe(i).InterneSubID.ToString & "','" & Tischnummer.ToString & "','" & TischArtikelListe(i).Untertisch.ToString & "',?,?,'" & Tischliste(Tischnummer).Buchungs_ID & "',?,False,False," & Tischliste(TiN).Ausgabenummer.ToString & ");"
                Else
                    BezeichnungPDA2 = Trim(TischArtikelListe(i).Bezeichnung & " " & TischArtikelListe(i).Zusatztext)
                    SQLBefehlPDA2 = "INSERT INTO Ferndisplay (Datum, Checkindatum, FertigDatum, PLU, Bezeichnung, Menge, Preis, Speisenfolge, InterneID, InterneSubID, Tisch, Untertisch, Bediener, Logeintrag, Buchungsnummer, Ferndisplaykennung, Ausgestrichen, NichtMehrSichtbar, Ausgabenummer) values ('" & Now.ToString & "','" & Now.ToString & "','" & Now.ToString & "',?,?,'" & MengePDA2.ToString & "','" & TischArtikelListe(i).Preis.ToString & "',?,'" & TischArtikelListe(i).InterneID.ToString & "','" & TischArtikelListe(i).InterneSubID.ToString & "','" & Tischnummer.ToString & "','" & TischArtikelListe(i).Untertisch.ToString & "',?,?,'" & Tischliste(Tischnummer).Buchungs_ID & "',?,False,False," & Tischliste(TiN).Ausgabenummer.ToString & ");"
                End If

                ' Six placeholders, bound in order: PLU, Bezeichnung, Speisenfolge, Bediener,
                ' Logeintrag, Ferndisplaykennung. Ferndisplaykennung takes the printer name, so
                ' the display can pick out its own rows.
                BefehlPDA2 = New OleDbCommand(SQLBefehlPDA2, VerbindungPDA2)
                BefehlPDA2.Parameters.AddWithValue("@PLU", TischArtikelListe(i).Artikelnummer & "")
                BefehlPDA2.Parameters.AddWithValue("@Bezeichnung", BezeichnungPDA2)
                BefehlPDA2.Parameters.AddWithValue("@Speisenfolge", TischArtikelListe(i).Speisenfolge & "")
                BefehlPDA2.Parameters.AddWithValue("@Bediener", Bediener(BedienerIndex).Name & "")
                BefehlPDA2.Parameters.AddWithValue("@Logeintrag", MobileKennungP & "")
                BefehlPDA2.Parameters.AddWithValue("@Ferndisplaykennung", TischArtikelListe(i).Drucker1 & "")
                ' A failed insert is reported with a message box and the loop goes on with the
                ' next line.
                Try
                    BefehlPDA2.ExecuteNonQuery()
                Catch
                    MsgBox("Die Datei Ferndisplay.bfp bitte löschen - neues Format!", Microsoft.VisualBasic.MsgBoxStyle.OkOnly)
                End Try
            End If

            If MengePDA2 <> 0 And Strings.Left(TischArtikelListe(i).Drucker2, 11) = "Ferndisplay" Then

                Dim SQLBefehlPDA2 As String
                If TischArtikelListe(i).HandschriftlichBildName <> "" Then
                    MobileKennungP = "#!" & TischArtikelListe(i).HandschriftlichBildName
                Else
                    MobileKennungP = My.Settings.Stationskennung
                End If

                ' The second-printer row always uses the real difference, regardless of
                ' FerndisplayAktivierung.
                SQLBefehlPDA2 = "INSERT INTO Ferndisplay (Datum, Checkindatum, FertigDatum, PLU, Bezeichnung, Menge, Preis, Speisenfolge, InterneID, InterneSubID, Tisch, Untertisch, Bediener, Logeintrag, Buchungsnummer, Ferndisplaykennung, Ausgestrichen, NichtMehrSichtbar, Ausgabenummer) values ('" & Now.ToString & "','" & Now.ToString & "','" & Now.ToString & "',?,?,'" & MengePDA2.ToString & "','" & TischArtikelListe(i).Preis.ToString & "',?,'" & TischArtikelListe(i).InterneID.ToString & "','" & TischArtikelListe(i).InterneSubID.ToString & "','" & Tischnummer.ToString & "','" & TischArtikelListe(i).Untertisch.ToString & "',?,?,'" & Tischliste(Tischnummer).Buchungs_ID & "',?,False,False," & Tischliste(TiN).Ausgabenummer.ToString & ");"
                BefehlPDA2 = New OleDbCommand(SQLBefehlPDA2, VerbindungPDA2)
                BefehlPDA2.Parameters.AddWithValue("@PLU", TischArtikelListe(i).Artikelnummer & "")
                BefehlPDA2.Parameters.AddWithValue("@Bezeichnung", Trim(TischArtikelListe(i).Bezeichnung & " " & TischArtikelListe(i).Zusatztext))
                BefehlPDA2.Parameters.AddWithValue("@Speisenfolge", TischArtikelListe(i).Speisenfolge & "")
                BefehlPDA2.Parameters.AddWithValue("@Bediener", Bediener(BedienerIndex).Name & "")
                BefehlPDA2.Parameters.AddWithValue("@Logeintrag", MobileKennungP & "")
                BefehlPDA2.Parameters.AddWithValue("@Ferndisplaykennung", TischArtikelListe(i).Drucker2 & "")
                Try
                    BefehlPDA2.ExecuteNonQuery()
                Catch
                    MsgBox("Die Datei Ferndisplay.bfp bitte löschen - neues Format!", Microsoft.VisualBasic.MsgBoxStyle.OkOnly)
                End Try
            End If
        Next
        VerbindungPDA2.Close()
        ' When every quantity is zero, for example after all lines were cancelled, the customer is
        ' cleared and the table file is deleted and rewritten as an empty table.
        If MussDruckerSteuern = False Then
            Tischliste(Tischnummer).Kundennummer = ""
            Tischliste(Tischnummer).Kundenname = ""
            Call LoescheTischFile(Tischnummer)
            Call SchreibeTischDatenbank(Tischnummer)
        End If
        '****************************************************************
    End Sub

    ''' <summary>
    ''' Resets one article slot. With the article number empty and both quantities 0, the later
    ''' passes see no difference and skip it.
    ''' </summary>
    Public Sub LoescheZeile(kk As Integer)
        TischArtikelListe(kk).Artikelnummer = ""
        TischArtikelListe(kk).InterneSubID = 0
        TischArtikelListe(kk).Menge = 0
        TischArtikelListe(kk).MengeSchonGebucht = 0
        TischArtikelListe(kk).Modifyer = False
        TischArtikelListe(kk).NormalBezeichnung = ""
        TischArtikelListe(kk).Normalpreis = 0
        TischArtikelListe(kk).Einkaufspreis = 0
        TischArtikelListe(kk).Normalsteuer = 0
        TischArtikelListe(kk).Preis = 0
        TischArtikelListe(kk).Speisenfolge = ""
        TischArtikelListe(kk).Steuer = 0
        TischArtikelListe(kk).Untertisch = 0
        TischArtikelListe(kk).Zusatztext = ""
        TischArtikelListe(kk).Bezeichnung = ""
        TischArtikelListe(kk).BenutzerID = ""
        TischArtikelListe(kk).AngezeigtTemp = False
    End Sub

End Class
