' Prints an interim info receipt for a table and lets staff change the price of, or toggle an
' "ohne" modifier on, the most recently booked line. Infodruck reloads the table's items, copies
' the ones to print into DruckDaten, logs the total, shows it on the customer display, then builds
' the report from the payment type's form and either prints it or saves and shows a PDF.
' PreisAendern passes the last booked line to frm_Preiseingabe through shared VariablerPreis
' fields and copies the edited values back afterwards. Option Compare Text makes every string
' comparison here case-insensitive, including the "KKSUM" and printer-name checks.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Math
Imports IDEALSoftware.VpeProfessional
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Imports Bytescout.BarCode
Imports Newtonsoft
Imports Newtonsoft.Json

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ZA indexes Zahlungsarten and TN indexes Tischliste; the default Platz of -1 prints every
    ''' seat instead of one sub-table.
    ''' </summary>
    Sub Infodruck(ZA As Integer, TN As Integer, Optional Platz As Integer = -1)

        Dim DruckpreisGesamt As Double
        Dim i As Integer
        DruckpreisGesamt = 0

        EFSTA_TRAC_ResultRC = ""
        EFSTA_TRAC_Link = ""
        EFSTA_TRAC_Code = ""
        EFSTA_TRAC_Label = ""
        EFSTA_TRAC_Warning = ""


        ' Fills TischArtikelListe for table TN, which the copy loop below reads, so it must run
        ' before DruckDaten is built.
        LadeTischInhalt(TN, Tischliste(TN).belegt)

        ' Either a form or a printer is enough to go on; the error message appears only when both
        ' are empty.
        If Zahlungsarten(ZA).Formular <> "" Or Zahlungsarten(ZA).Drucker <> "" Then

            With DruckDaten
                .Bedienername = Tischliste(TN).BedienerName
                .Bedienernummer = Tischliste(TN).BedienerIndex
                .Bonnummer = Tischliste(TN).Buchungs_ID
                .Datum = Date.Now
                .Kundennummer = Tischliste(TN).Kundennummer
                .Rechnungsnummer = 0
                .RechnungsPrefix = Zahlungsarten(ZA).Prefix
                .Tischnummer = TN
                .Zahlart = ""
                .Zusatztextunten = Zahlungsarten(ZA).BeschriftungAmBon
                .BarTeilbetrag = 0
                .Trinkgeld = 0
                .Gegeben = 0
                .Rueckgeld = 0
                .KartenDatenBankomatKredit = ""

                .Ausgabenummer = Tischliste(TN).Ausgabenummer

                .Sitzplatz = Platz

                ' A fresh array (indexes 0 to 1000) replaces the items of any earlier receipt;
                ' slot 0 stays unused because filling starts at 1.
                ReDim .DruckArtikel(1000)

                ' n is the next free print slot, so DruckArtikel stays packed even when
                ' TischArtikelListe has zero-quantity gaps between items.
                Dim n As Integer = 1

                For m As Integer = 1 To 1000
                    If TischArtikelListe(m).Menge = 0 Then Continue For

                    ' With Platz -1 every non-empty line is taken; with Platz 2 only lines whose
                    ' Untertisch is 2 are taken. A line of 3 at 2.50 adds 7.50 to the total.
                    If Platz = -1 Or TischArtikelListe(m).Untertisch = Platz Then
                        DruckpreisGesamt += TischArtikelListe(m).Menge * TischArtikelListe(m).Preis
                        .DruckArtikel(n).Artikelbezeichnung = TischArtikelListe(m).Bezeichnung
                        .DruckArtikel(n).Artikelnummer = TischArtikelListe(m).Artikelnummer
                        .DruckArtikel(n).Menge = TischArtikelListe(m).Menge
                        .DruckArtikel(n).Preis = TischArtikelListe(m).Preis
                        .DruckArtikel(n).Steuer = TischArtikelListe(m).Steuer
                        .DruckArtikel(n).Zusatztext = TischArtikelListe(m).Zusatztext
                        .DruckArtikel(n).InterneSubID = TischArtikelListe(m).InterneSubID
                        .DruckArtikel(n).InterneID = TischArtikelListe(m).InterneID
                        .DruckArtikel(n).Untertisch = TischArtikelListe(m).Untertisch

                        n = n + 1

                    End If
                Next m
            End With
            Dim Teilungsblatt = ""

            ' A TischTeilungsFlag of 3 turns the log text into "Infobeleg  (3)".
            If TischTeilungsFlag <> 0 Then Teilungsblatt = " (" & TischTeilungsFlag.ToString & ")"

            SchreibeAenderungsProtokollEintrag(1, DruckpreisGesamt, BedienerIndex, TN, "Infobeleg " & Teilungsblatt, Tischliste(TN).Buchungs_ID, 0)
            ' Mode 3 leaves the table number off the display; otherwise table 5 with a total of
            ' 12.5 shows "T 5 / ", then the currency code and 12.50.
            If My.Settings.Handelskassenmodus = 3 Then
                KundenAnzeigeAusgabe("Zwischenrechnung", My.Settings.Waehrungskuerzel & " " & FormatNumber(DruckpreisGesamt, 2))
            Else
                KundenAnzeigeAusgabe("Zwischenrechnung", "T " & TN.ToString & " / " & My.Settings.Waehrungskuerzel & " " & FormatNumber(DruckpreisGesamt, 2))
            End If
            GlobalerZahlungsartIndex = ZA
            ErstelleRechnung(Report, TempPanel, Zahlungsarten(ZA).Formular, False, Zahlungsarten(ZA).Drucker, DruckDaten)

            ' Copies are set only above one; otherwise Report keeps whatever copy count it already
            ' has.
            If Zahlungsarten(ZA).Exemplare > 1 Then

                Report.DevCopies = Zahlungsarten(ZA).Exemplare

            End If

            ' For this printer name the report goes to a per-station file in the PDF folder, which
            ' each call overwrites, and is shown on screen instead of printed.
            If Zahlungsarten(ZA).Drucker = "FlexX PDF Ansicht" Then

                Report.WriteDoc(Path.Combine(FlexX_Datenverzeichnis, "PDF", My.Settings.Stationskennung + "temp.pdf"))
                ZeigePDF(Path.Combine(FlexX_Datenverzeichnis, "PDF", My.Settings.Stationskennung + "temp.pdf"), Report)

            Else

                Report.PrintDoc(False)


            End If
        Else

            MessageboxSelf("Bitte definieren Sie den Zieldrucker und Formular für diese Zahlungsart (Backoffice - Zahlungsarten)", "Kein Drucker/Formular definiert", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub

    Private Sub Panel_Bereich1_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Bereich1.Paint

    End Sub

    Sub PreisAendern()

        ' LetzteBuchungsPosition is -1 when there is no last booked line.
        If LetzteBuchungsPosition = -1 Then Exit Sub
        If TischArtikelListe(LetzteBuchungsPosition).Artikelnummer = "KKSUM" Then Exit Sub

        If LetzteBuchungsPosition = -1 Then Exit Sub

        Dim i As Integer

        ' If no article matches, the index stays 0, so the permission check below reads
        ' Artikelliste(0).
        VariablerPreisArtikelIndex = 0
        For i = 1 To MaxArtikelAnzahlLoaded

            If TischArtikelListe(LetzteBuchungsPosition).Artikelnummer = Artikelliste(i).Artikelnummer Then
                VariablerPreisArtikelIndex = i
                Exit For
            End If

        Next i

        ' Any one of the three suffices: price-change right, manager right, or an article flagged
        ' for a variable selling price.
        If Not Bediener(BedienerIndex).PreisAenderungsRecht And Not Bediener(BedienerIndex).ManagerRecht And Not Artikelliste(VariablerPreisArtikelIndex).VariablerVerkaufspreis Then
            MessageboxSelf("Sie haben nicht die Berechtigung Preise zu ändern", "Keine Berechtigung Preise zu ändern", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        If TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht >= TischArtikelListe(LetzteBuchungsPosition).Menge Then
        End If

        ' These shared fields carry the line's data to frm_Preiseingabe; the price starts at 0
        ' before the dialog runs.
        VariablerPreisBezeichnung = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung
        VariablerPreisPreis = 0
        VariablerPreisNormalPreis = TischArtikelListe(LetzteBuchungsPosition).Normalpreis
        variablerPreisZusatztext = TischArtikelListe(LetzteBuchungsPosition).Zusatztext
        VariablerPreisSteuer = TischArtikelListe(LetzteBuchungsPosition).Steuer


        frm_Preiseingabe.ShowDialog()
        ' The dialog's values are written back only when VariablerPreisPreis is not -33333
        ' afterwards.
        If Not VariablerPreisPreis = -33333 Then

            TischArtikelListe(LetzteBuchungsPosition).Preis = VariablerPreisPreis
            TischArtikelListe(LetzteBuchungsPosition).Normalpreis = VariablerPreisNormalPreis
            TischArtikelListe(LetzteBuchungsPosition).Steuer = VariablerPreisSteuer
            ' A prefix "X" and the name "Cola" give "X Cola".
            If VariablerPreisPrefix <> "" Then
                TischArtikelListe(LetzteBuchungsPosition).Bezeichnung = VariablerPreisPrefix & " " & VariablerPreisBezeichnung
            Else
                TischArtikelListe(LetzteBuchungsPosition).Bezeichnung = VariablerPreisBezeichnung
            End If
            TischArtikelListe(LetzteBuchungsPosition).Zusatztext = variablerPreisZusatztext
            ZeigeArtikelListe()

        End If

    End Sub

    Private Sub btn_preisaendern_Click(sender As Object, e As EventArgs) Handles btn_preisaendern.Click

        Panel_modifizieren.Visible = False

        PreisAendern()
        Panel_modifizieren.Visible = False

    End Sub

    Private Sub btn_modifikationbuchen2_Click(sender As Object, e As EventArgs) Handles btn_ohne.Click

        If LetzteBuchungsPosition = -1 Then Exit Sub


        ' Each click toggles the state: "ohne " with multiplier -1, or back to empty with
        ' multiplier 1.
        If Modifikator_Vorwahl = "ohne " Then
            Modifikator_Vorwahl = ""
            Modifikator_Multiplikator = 1
        Else
            Modifikator_Vorwahl = "ohne "
            Modifikator_Multiplikator = -1
        End If

        ' For a last line "Pizza" in the "ohne" state, the label reads "Pizza ohne ".
        lbl_Artikel.Text = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung & " " & Modifikator_Vorwahl

    End Sub

End Class
