' Refreshes the remote order display from the Jet database file Ferndisplay.bfp in
' FlexX_Datenverzeichnis. ZeigeBons optionally hides rows older than four hours, then loads up to
' 1000 visible rows for this display's Kennung into FerndisplayBuchungen and sums their Preis
' times Menge into four totals. If none of the totals changed since the last pass, it stops
' without redrawing. Otherwise it builds a per-article quantity list and the distinct booking
' numbers, optionally regroups rows by course, and hands one booking number per visible panel to
' the panel-filling routine for the current page. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Imports QuavoTra.mdl_Hauptmodul

Partial Public Class frm_FerndisplayHauptForm
    Inherits System.Windows.Forms.Form

    Public Sub ZeigeBons()

        ' Guards against re-entry. The flag is set only after this check, and Finally clears it on
        ' every later exit, including the early returns inside Try.
        If IstInschleife Then Exit Sub
        IstInschleife = True
        Try

        PictureBox_Communication.Visible = True
        ' Refresh paints the busy indicator now, before the database work below keeps the thread
        ' busy.
        PictureBox_Communication.Refresh()

        ' A missing data directory is shown as offline and ends the pass. Exiting inside Try still
        ' runs Finally.
        If Not Directory.Exists(FlexX_Datenverzeichnis) Then
            lbl_seite.Text = "Kasse offline"
            Label_AnzahlBons.BackColor = Color.OrangeRed
            Label_AnzahlBons.ForeColor = Color.White
            Label_AnzahlBons.Text = "KASSE OFFLINE"
            PictureBox_Communication.Visible = False
            IstInschleife = False
            Exit Sub
        End If

        ' Undoes the offline colouring left by an earlier pass.
        Label_AnzahlBons.BackColor = Color.Transparent
        Label_AnzahlBons.ForeColor = Color.Black


        'erst mal uralte Bons löschen, die nicht verschwunden sind
        If My.Settings.FerndisplayZweiStunden Then
            Using MyOleDBConNurZubereitet As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")

            ' Cutoff is four hours before now, so at 14:00 every row dated before 10:00 is flagged
            ' NichtMehrSichtbar and drops out of the query below.
            Dim KillDate As Date = Now.AddHours(-4)
            Dim SQLStringTimenothingChange As String = "UPDATE Ferndisplay SET NichtMehrSichtbar=True WHERE Datum < #" & KillDate.ToString("yyyy-MM-dd HH:mm:ss") & "#;"
            Using myCommandNurZubereitet As OleDbCommand = New OleDbCommand(SQLStringTimenothingChange, MyOleDBConNurZubereitet)
            myCommandNurZubereitet.Connection.Open()
            Dim RowsAffected As Integer = CInt(myCommandNurZubereitet.ExecuteScalar)
            myCommandNurZubereitet.Connection.Close()
            myCommandNurZubereitet.Dispose()
            End Using
            End Using
        End If

        TastaturShortcutIndex = 1
        ' Slots 0..1002 are allocated and filling starts at 1. With TOP 1000 the counter reaches
        ' at most 1001 after the last row, which still fits.
        ReDim FerndisplayBuchungen(1002)
        MaxFerndisplayBuchungen = 1

        'Hauptlesen der offenen Bestellungen
        Using MyOleDBConFerndisplay As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")

        Dim MyCommandFerndisplay As OleDbCommand = New OleDbCommand
        MyCommandFerndisplay.Connection() = MyOleDBConFerndisplay
        Dim SortierungSQL As String = ""
        ' A setting outside 0 to 4 leaves SortierungSQL empty, so the query has no ORDER BY and
        ' row order is left to the database.
        Select Case My.Settings.FerndisplaySortierung
            Case 0
                SortierungSQL = "ORDER by Buchungsnummer, CheckinDatum"
            Case 1
                SortierungSQL = "ORDER by ID"
            Case 2
                SortierungSQL = "ORDER by Datum"
            Case 3
                SortierungSQL = "ORDER by Tisch"
            Case 4
                SortierungSQL = "ORDER by ID DESC"
        End Select

        ' OleDb binds parameters by position, so the single ? receives FerndisplayKennung whatever
        ' name is given to AddWithValue.
        MyCommandFerndisplay.CommandText = "SELECT TOP 1000 * FROM Ferndisplay WHERE NichtMehrSichtbar=False and Ferndisplaykennung=? " & SortierungSQL
        MyCommandFerndisplay.Parameters.AddWithValue("?", My.Settings.FerndisplayKennung)
        MyOleDBConFerndisplay.Open()

        Using FerndisplayReader As OleDbDataReader = MyCommandFerndisplay.ExecuteReader
        ' All four totals restart at zero here because they are compared against the previous pass
        ' below.
        GesPreis = 0
        Gespreis1 = 0
        Gespreis2 = 0

        GesAbruf = 0

        Do While FerndisplayReader.Read
            ' CInt, CDate, CDbl and CBool throw on a DBNull column, which abandons the whole pass
            ' through Catch. The ToString fields turn DBNull into an empty string instead.
            FerndisplayBuchungen(MaxFerndisplayBuchungen).ReserveID = CInt(FerndisplayReader("id"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Datum = CDate(FerndisplayReader("Datum"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Checkindatum = CDate(FerndisplayReader("Checkindatum"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).FertigDatum = CDate(FerndisplayReader("FertigDatum"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).PLU = FerndisplayReader("PLU").ToString()
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Bezeichnung = FerndisplayReader("Bezeichnung").ToString()
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Menge = CDbl(FerndisplayReader("Menge"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Preis = CDbl(FerndisplayReader("Preis"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Speisenfolge = FerndisplayReader("Speisenfolge").ToString()
            FerndisplayBuchungen(MaxFerndisplayBuchungen).InterneID = CInt(FerndisplayReader("InterneID"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).InterneSubID = CInt(FerndisplayReader("InterneSubID"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Tisch = CInt(FerndisplayReader("Tisch"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Untertisch = CInt(FerndisplayReader("Untertisch"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Bediener = FerndisplayReader("Bediener").ToString()
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Logeintrag = FerndisplayReader("Logeintrag").ToString()
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Buchungsnummer = FerndisplayReader("Buchungsnummer").ToString()
            FerndisplayBuchungen(MaxFerndisplayBuchungen).FerndisplayKennung = FerndisplayReader("FerndisplayKennung").ToString()
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Ausgestrichen = CBool(FerndisplayReader("Ausgestrichen"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).NichtMehrSichtbar = CBool(FerndisplayReader("NichtMehrSichtbar"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).Abruf = CBool(FerndisplayReader("Abruf"))
            FerndisplayBuchungen(MaxFerndisplayBuchungen).AusgabeNummer = CInt(FerndisplayReader("AusgabeNummer"))

            ' Abruf rows are summed here in addition to their age bucket below, whether or not
            ' they are struck out.
            If FerndisplayBuchungen(MaxFerndisplayBuchungen).Abruf Then
                GesAbruf += FerndisplayBuchungen(MaxFerndisplayBuchungen).Preis * FerndisplayBuchungen(MaxFerndisplayBuchungen).Menge
            End If

            FerndisplayBuchungen(MaxFerndisplayBuchungen).WurdeSchonAngezeigt = False
            Datum = FerndisplayBuchungen(MaxFerndisplayBuchungen).Datum

            If (Now > Datum.AddMinutes(My.Settings.FerndisplayZeitspanne1) And Not FerndisplayBuchungen(MaxFerndisplayBuchungen).Ausgestrichen) Then
                Gespreis1 += FerndisplayBuchungen(MaxFerndisplayBuchungen).Preis * FerndisplayBuchungen(MaxFerndisplayBuchungen).Menge
            Else
                If (Now > Datum.AddMinutes(My.Settings.FerndisplayZeitspanne2) And Not FerndisplayBuchungen(MaxFerndisplayBuchungen).Ausgestrichen) Then
                    Gespreis2 += FerndisplayBuchungen(MaxFerndisplayBuchungen).Preis * FerndisplayBuchungen(MaxFerndisplayBuchungen).Menge
                Else
                    GesPreis += FerndisplayBuchungen(MaxFerndisplayBuchungen).Preis * FerndisplayBuchungen(MaxFerndisplayBuchungen).Menge
                End If
            End If
            MaxFerndisplayBuchungen += 1
        Loop
        FerndisplayReader.Close()
        End Using
        MyOleDBConFerndisplay.Close()
        End Using

        ' The counter was one past the last filled slot, so it now equals the row count. With no
        ' rows it is 0 and every loop below runs zero times.
        MaxFerndisplayBuchungen -= 1

        ' wenn die summe der Anzeige sich nicht geändert hat, dann mach gleich gar nix
        If OldGesPreis = GesPreis And OldGesPreis1 = Gespreis1 And OldGesPreis2 = Gespreis2 And OldGesAbruf = GesAbruf Then
            ' The first time the totals match, for example zero rows at startup against the
            ' initial zero values, the flag is still False, so one redraw happens before later
            ' matches return early.
            If FerndisplayErsterStart = True Then
                IstInschleife = False
                PictureBox_Communication.Visible = False
                Exit Sub
            End If
            FerndisplayErsterStart = True
        End If
        OldGesPreis = GesPreis
        OldGesPreis1 = Gespreis1
        OldGesPreis2 = Gespreis2
        OldGesAbruf = GesAbruf
        ' Both lists are recreated on every redraw, so quantities never carry over between passes.
        ReDim MengenArtikellisteMenge(200)
        ReDim MengenArtikellisteArtikel(200)

        Dim WarSchonDadrin As Boolean = False
        For a = 1 To MaxFerndisplayBuchungen
            If Not FerndisplayBuchungen(a).Ausgestrichen Then
                ' Only rows with InterneSubID -1 or 0 are counted; other sub IDs are left out of
                ' the quantity list.
                If FerndisplayBuchungen(a).InterneSubID = -1 Or FerndisplayBuchungen(a).InterneSubID = 0 Then

                    WarSchonDadrin = False
                    For b = 1 To 200
                        ' Because of Option Compare Text, names differing only in case are merged
                        ' into the same slot.
                        If FerndisplayBuchungen(a).Bezeichnung = MengenArtikellisteArtikel(b) Then
                            MengenArtikellisteMenge(b) += FerndisplayBuchungen(a).Menge
                            WarSchonDadrin = True
                            Exit For
                        End If
                    Next

                    If WarSchonDadrin = False Then

                        For b = 1 To 200
                            ' Fresh slots hold Nothing, which VB's = treats as equal to "". Once
                            ' all 200 slots hold names, a further new article is not counted.
                            If MengenArtikellisteArtikel(b) = "" Then
                                MengenArtikellisteArtikel(b) = FerndisplayBuchungen(a).Bezeichnung
                                MengenArtikellisteMenge(b) += FerndisplayBuchungen(a).Menge
                                Exit For
                            End If
                        Next
                    End If

                End If
            End If
        Next

        ReDim Buchungsnummern(1000) '1000 buchungsnummern anzeigbar
        ' Slot 0 is left as Nothing. Since Nothing <> "" is False in VB, slot 0 never matches in
        ' the scan below.
        For a = 1 To 1000
            Buchungsnummern(a) = ""
        Next


        'jetzt die bons in einzelne rows aufworken, die buchungsnummer zuerst
        Dim Zaehler As Integer = 1
        For b = 1 To MaxFerndisplayBuchungen
            ' Clears the candidate slot so the scan below sees no leftover value from an earlier
            ' pass.
            Buchungsnummern(Zaehler) = ""
            WarSchonDadrin = False
            ' Zaehler never exceeds b, so scanning 0..b covers every slot filled so far. An empty
            ' Buchungsnummer never matches, so each one takes its own slot holding "".
            For a = 0 To b
                If Buchungsnummern(a) <> "" And Buchungsnummern(a) = FerndisplayBuchungen(b).Buchungsnummer Then WarSchonDadrin = True
            Next

            If Not WarSchonDadrin Then
                Buchungsnummern(Zaehler) = FerndisplayBuchungen(b).Buchungsnummer
                FerndisplayBuchungen(b).WurdeSchonAngezeigt = False
                Zaehler += 1
            End If
        Next

        ' For booking numbers A, A, B the slots become A and B, Zaehler ends at 3 and is brought
        ' back to 2, the count of distinct numbers.
        Zaehler -= 1 'wieder raunehmen, sonst klappt das ganze nach hinten nicht so gut

        If My.Settings.FerndisplaySpeisenfolgen Then
            Dim FerndisplayBuchungenTemp(1002) As FerndisplayStructure
            ' Array assignment copies the reference, and the ReDim below allocates a new array, so
            ' Temp keeps the loaded rows while FerndisplayBuchungen is rebuilt.
            FerndisplayBuchungenTemp = FerndisplayBuchungen 'sichern wird noch gebraucht

            ReDim FerndisplayBuchungen(1002)
            Dim neuerzaehler As Integer = 1
            Dim Speisenfolgenzaehler As Integer = 1
            Do
                For a = 1 To MaxFerndisplayBuchungen

                    ' Rows are regrouped by Speisenfolgen(1) to (10) in that order. The flag stops
                    ' a row being placed twice if a course appears twice, and rows whose course
                    ' matches none of the ten are not copied back. Buchungsnummern was built
                    ' before this step, so bon order still follows the SQL sort.
                    If Speisenfolgen(Speisenfolgenzaehler) = FerndisplayBuchungenTemp(a).Speisenfolge And Not FerndisplayBuchungenTemp(a).WurdeSchonAngezeigt Then
                        FerndisplayBuchungen(neuerzaehler) = FerndisplayBuchungenTemp(a)
                        FerndisplayBuchungenTemp(a).WurdeSchonAngezeigt = True
                        neuerzaehler += 1
                    End If
                Next
                Speisenfolgenzaehler += 1
            Loop Until Speisenfolgenzaehler > 10
        End If


        ' First booking number of the current page. Page 2 with six bons per page starts at slot
        ' 7.
        Dim Buchungsnummerrunner As Integer = (AktuelleSeite - 1) * AnzahlBonsProSeite + 1
        'Row1
        If PanelBon1.Visible Then
            BefuelleDisplayContainer(PanelBon1, lbl_Tischnummer1, lbl_Inforechtsoben1, ListView1, lbl_Minuten1, lbl_Inforechtsunten1, Buchungsnummern(Buchungsnummerrunner), btn_loeschen1, btn_Details1, PanelOben1, PanelUnten1)
            Buchungsnummerrunner += 1
        Else
            LeereDisplayContainer(PanelBon1, lbl_Tischnummer1, lbl_Inforechtsoben1, ListView1, lbl_Minuten1, lbl_Inforechtsunten1, Buchungsnummern(Buchungsnummerrunner), btn_loeschen1, btn_Details1, PanelOben1, PanelUnten1)
        End If

        If PanelBon2.Visible Then
            BefuelleDisplayContainer(PanelBon2, lbl_Tischnummer2, lbl_Inforechtsoben2, ListView2, lbl_Minuten2, lbl_Inforechtsunten2, Buchungsnummern(Buchungsnummerrunner), btn_loeschen2, btn_Details2, PanelOben2, PanelUnten2)
            Buchungsnummerrunner += 1
        Else
            LeereDisplayContainer(PanelBon2, lbl_Tischnummer2, lbl_Inforechtsoben2, ListView2, lbl_Minuten2, lbl_Inforechtsunten2, Buchungsnummern(Buchungsnummerrunner), btn_loeschen2, btn_Details2, PanelOben2, PanelUnten2)
        End If

        If PanelBon3.Visible Then
            BefuelleDisplayContainer(PanelBon3, lbl_Tischnummer3, lbl_Inforechtsoben3, ListView3, lbl_Minuten3, lbl_Inforechtsunten3, Buchungsnummern(Buchungsnummerrunner), btn_loeschen3, btn_Details3, PanelOben3, PanelUnten3)
            Buchungsnummerrunner += 1
        Else
            LeereDisplayContainer(PanelBon3, lbl_Tischnummer3, lbl_Inforechtsoben3, ListView3, lbl_Minuten3, lbl_Inforechtsunten3, Buchungsnummern(Buchungsnummerrunner), btn_loeschen3, btn_Details3, PanelOben3, PanelUnten3)
        End If

        If PanelBon4.Visible Then
            BefuelleDisplayContainer(PanelBon4, lbl_Tischnummer4, lbl_Inforechtsoben4, ListView4, lbl_Minuten4, lbl_Inforechtsunten4, Buchungsnummern(Buchungsnummerrunner), btn_loeschen4, btn_Details4, PanelOben4, PanelUnten4)
            Buchungsnummerrunner += 1
        Else
            LeereDisplayContainer(PanelBon4, lbl_Tischnummer4, lbl_Inforechtsoben4, ListView4, lbl_Minuten4, lbl_Inforechtsunten4, Buchungsnummern(Buchungsnummerrunner), btn_loeschen4, btn_Details4, PanelOben4, PanelUnten4)
        End If


        If PanelBon5.Visible Then
            BefuelleDisplayContainer(PanelBon5, lbl_Tischnummer5, lbl_Inforechtsoben5, ListView5, lbl_Minuten5, lbl_Inforechtsunten5, Buchungsnummern(Buchungsnummerrunner), btn_loeschen5, btn_Details5, PanelOben5, PanelUnten5)
            Buchungsnummerrunner += 1
        Else
            LeereDisplayContainer(PanelBon5, lbl_Tischnummer5, lbl_Inforechtsoben5, ListView5, lbl_Minuten5, lbl_Inforechtsunten5, Buchungsnummern(Buchungsnummerrunner), btn_loeschen5, btn_Details5, PanelOben5, PanelUnten5)
        End If

        If PanelBon6.Visible Then
            BefuelleDisplayContainer(PanelBon6, lbl_Tischnummer6, lbl_Inforechtsoben6, ListView6, lbl_Minuten6, lbl_Inforechtsunten6, Buchungsnummern(Buchungsnummerrunner), btn_loeschen6, btn_Details6, PanelOben6, PanelUnten6)
            Buchungsnummerrunner += 1
        Else
            LeereDisplayContainer(PanelBon6, lbl_Tischnummer6, lbl_Inforechtsoben6, ListView6, lbl_Minuten6, lbl_Inforechtsunten6, Buchungsnummern(Buchungsnummerrunner), btn_loeschen6, btn_Details6, PanelOben6, PanelUnten6)
        End If


        'Row2
        If Reihen = 2 Then

            If PanelBon7.Visible Then
                BefuelleDisplayContainer(PanelBon7, lbl_Tischnummer7, lbl_Inforechtsoben7, ListView7, lbl_Minuten7, lbl_Inforechtsunten7, Buchungsnummern(Buchungsnummerrunner), btn_loeschen7, btn_Details7, PanelOben7, PanelUnten7)
                Buchungsnummerrunner += 1
            Else
                LeereDisplayContainer(PanelBon7, lbl_Tischnummer7, lbl_Inforechtsoben7, ListView7, lbl_Minuten7, lbl_Inforechtsunten7, Buchungsnummern(Buchungsnummerrunner), btn_loeschen7, btn_Details7, PanelOben7, PanelUnten7)
            End If

            If PanelBon8.Visible Then
                BefuelleDisplayContainer(PanelBon8, lbl_Tischnummer8, lbl_Inforechtsoben8, ListView8, lbl_Minuten8, lbl_Inforechtsunten8, Buchungsnummern(Buchungsnummerrunner), btn_loeschen8, btn_Details8, PanelOben8, PanelUnten8)
                Buchungsnummerrunner += 1
            Else
                LeereDisplayContainer(PanelBon8, lbl_Tischnummer8, lbl_Inforechtsoben8, ListView8, lbl_Minuten8, lbl_Inforechtsunten8, Buchungsnummern(Buchungsnummerrunner), btn_loeschen8, btn_Details8, PanelOben8, PanelUnten8)
            End If

            If PanelBon9.Visible Then
                BefuelleDisplayContainer(PanelBon9, lbl_Tischnummer9, lbl_Inforechtsoben9, ListView9, lbl_Minuten9, lbl_Inforechtsunten9, Buchungsnummern(Buchungsnummerrunner), btn_loeschen9, btn_Details9, PanelOben9, PanelUnten9)
                Buchungsnummerrunner += 1
            Else
                LeereDisplayContainer(PanelBon9, lbl_Tischnummer9, lbl_Inforechtsoben9, ListView9, lbl_Minuten9, lbl_Inforechtsunten9, Buchungsnummern(Buchungsnummerrunner), btn_loeschen9, btn_Details9, PanelOben9, PanelUnten9)
            End If
            If PanelBon10.Visible Then
                BefuelleDisplayContainer(PanelBon10, lbl_Tischnummer10, lbl_Inforechtsoben10, ListView10, lbl_Minuten10, lbl_Inforechtsunten10, Buchungsnummern(Buchungsnummerrunner), btn_loeschen10, btn_Details10, PanelOben10, PanelUnten10)
                Buchungsnummerrunner += 1
            Else
                LeereDisplayContainer(PanelBon10, lbl_Tischnummer10, lbl_Inforechtsoben10, ListView10, lbl_Minuten10, lbl_Inforechtsunten10, Buchungsnummern(Buchungsnummerrunner), btn_loeschen10, btn_Details10, PanelOben10, PanelUnten10)
            End If

            If PanelBon11.Visible Then
                BefuelleDisplayContainer(PanelBon11, lbl_Tischnummer11, lbl_Inforechtsoben11, ListView11, lbl_Minuten11, lbl_Inforechtsunten11, Buchungsnummern(Buchungsnummerrunner), btn_loeschen11, btn_Details11, PanelOben11, PanelUnten11)
                Buchungsnummerrunner += 1
            Else
                LeereDisplayContainer(PanelBon11, lbl_Tischnummer11, lbl_Inforechtsoben11, ListView11, lbl_Minuten11, lbl_Inforechtsunten11, Buchungsnummern(Buchungsnummerrunner), btn_loeschen11, btn_Details11, PanelOben11, PanelUnten11)
            End If

            If PanelBon12.Visible Then
                BefuelleDisplayContainer(PanelBon12, lbl_Tischnummer12, lbl_Inforechtsoben12, ListView12, lbl_Minuten12, lbl_Inforechtsunten12, Buchungsnummern(Buchungsnummerrunner), btn_loeschen12, btn_Details12, PanelOben12, PanelUnten12)
                Buchungsnummerrunner += 1
            Else
                LeereDisplayContainer(PanelBon12, lbl_Tischnummer12, lbl_Inforechtsoben12, ListView12, lbl_Minuten12, lbl_Inforechtsunten12, Buchungsnummern(Buchungsnummerrunner), btn_loeschen12, btn_Details12, PanelOben12, PanelUnten12)
            End If
        End If

        Dim bonanzahl As Integer
        ' Only slots 1 to 200 are counted, so the label shows at most 200 even when more distinct
        ' booking numbers exist.
        For a = 1 To 200
            If Buchungsnummern(a) <> "" Then bonanzahl += 1
        Next
        Label_AnzahlBons.Text = "Offene Bestellungen: " & bonanzahl.ToString

        ' The runner now points one past the last number shown, so a non-empty slot there means a
        ' further page exists.
        If Buchungsnummern(Buchungsnummerrunner) <> "" Then
            btn_rechts.Visible = True
        Else
            btn_rechts.Visible = False
        End If

        If AktuelleSeite > 1 Then
            btn_links.Visible = True
        Else
            btn_links.Visible = False
        End If

        PictureBox_Communication.Visible = False
        Catch
            ' A failed refresh is dropped so the timer turns on again and the next tick retries.
            PictureBox_Communication.Visible = False
        Finally
            ' Runs after success, the early exits and the Catch alike, so the next call is never
            ' blocked.
            IstInschleife = False
        End Try
    End Sub


End Class
