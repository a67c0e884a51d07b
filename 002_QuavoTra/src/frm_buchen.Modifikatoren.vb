' Option Compare Text makes the "*" and "mit " string checks below case-insensitive. The rest of
' the file drives the booking form's modifier panel and saves a table's state. A modifier click
' books that modifier onto the last booked position, or sets a text prefix when the entry is a
' prefix entry. The "mit" button toggles that prefix, and the deselect button clears the
' selection. The state shared between clicks is LetzteBuchungsPosition (-1 means none),
' Modifikator_Vorwahl and Modifikator_Multiplikator. SpeichereTischDatenInTStatus assigns the
' operator, totals the positions, stamps the dates and writes the table record.
Option Compare Text

Partial Public Class frm_buchen
    Inherits Form

    Dim ModifikatorPLU As String

    Private Sub ListView_Modifikatoren_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView_Modifikatoren.MouseClick
        If LetzteBuchungsPosition = -1 Then Exit Sub

        If ListView_Modifikatoren.SelectedItems.Count = 0 Then Exit Sub

        ' Entries ending in "*" and longer than two characters only set a prefix, for example
        ' "xyz*" gives "xyz ". The article is loaded into slot MaxArtikelAnzahlEver so its
        ' optional follow-up articles can be shown, and nothing is booked.
        If Strings.Right(ListView_Modifikatoren.SelectedItems.Item(0).SubItems(1).Text, 1) = "*" And ListView_Modifikatoren.SelectedItems.Item(0).SubItems(1).Text.Length > 2 Then
            Modifikator_Vorwahl = Strings.Left(ListView_Modifikatoren.SelectedItems.Item(0).SubItems(1).Text, Len(ListView_Modifikatoren.SelectedItems.Item(0).SubItems(1).Text) - 1) & " "
            Modifikator_Multiplikator = 1

            LadeArtikelDatenbank(MaxArtikelAnzahlEver, ListView_Modifikatoren.SelectedItems.Item(0).SubItems(0).Text)

            If Not Artikelliste(MaxArtikelAnzahlEver).FolgeartikelOpt = "" Then
                ZeigeOptionaleFolgeArtikel(MaxArtikelAnzahlEver)
            Else
                'nix
            End If

            Exit Sub
        End If

        ModifikatorPLU = ListView_Modifikatoren.SelectedItems.Item(0).Text

        TischArtikelListe(LetzteBuchungsPosition).Modifyer = True

        ' The modifier's quantity follows the modified position. With the multiplier at 1, a
        ' modifier on 3 units books 3.
        BucheArtikel(ModifikatorPLU, TischArtikelListe(LetzteBuchungsPosition).Menge * Modifikator_Multiplikator, LetzteBuchungsPosition, Modifikator_Vorwahl, 0)

        ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)

        ZeigeArtikelListe()

        btn_focus.Focus()

        ' The label changes only if the modifier number matches a loaded article.
        For z = 1 To MaxArtikelAnzahlLoaded
            If Artikelliste(z).Artikelnummer = ModifikatorPLU Then
                lbl_Artikel.Text = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung & " " & Modifikator_Vorwahl & Artikelliste(z).Artikelbezeichnung
                Exit For
            End If
        Next

        ' This reset makes the next modifier start without a prefix.
        ModifikatorPLU = ""
        Modifikator_Vorwahl = ""
        Modifikator_Multiplikator = 1

    End Sub

    Private Sub btn_modifikationbuchen_Click(sender As Object, e As EventArgs) Handles btn_mit.Click
        If LetzteBuchungsPosition = -1 Then Exit Sub

        ' A second press removes "mit " again.
        If Modifikator_Vorwahl = "mit " Then    'es gibt ein Modifikation
            Modifikator_Vorwahl = ""
            Modifikator_Multiplikator = 1
        Else
            Modifikator_Vorwahl = "mit "

            Modifikator_Multiplikator = 1
        End If

        lbl_Artikel.Text = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung & " " & Modifikator_Vorwahl

    End Sub

    Private Sub btn_artikelabwaehlen_Click(sender As Object, e As EventArgs) Handles btn_artikelabwaehlen.Click
        Panel_modifizieren.Visible = False
        ZeigeArtikelListe()

        ' With -1, modifier clicks and the "mit" button do nothing until a position is chosen
        ' again.
        LetzteBuchungsPosition = -1

        ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
    End Sub

    Public Sub SpeichereTischDatenInTStatus(TischNr As Integer, Optional TischAuchSperren As Boolean = False)
        'gehört das Tischticket dem angemeldeten Bediener?
        If Not Tischliste(TischNr).BedienerName = Bediener(BedienerIndex).Name And Not Tischliste(TischNr).BedienerName = "" Then
            ' Another operator's table is taken over only when that operator has no Revierzwang.
            ' Unowned tables always go to the current operator.
            If Bediener(Tischliste(TischNr).BedienerIndex).Revierzwang = False Then
                Tischliste(TischNr).BedienerIndex = BedienerIndex
                Tischliste(TischNr).BedienerName = Bediener(BedienerIndex).Name
            Else
                'kein eigenes Revier
            End If
        Else
            Tischliste(TischNr).BedienerIndex = BedienerIndex
            Tischliste(TischNr).BedienerName = Bediener(BedienerIndex).Name
        End If

        ' The creation date is set only while it is still zero. With EFSTA active and Land 2, it
        ' stays zero.
        If Tischliste(TischNr).Erstellungsdatum = #12:00:00 AM# Then
            If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then
                Tischliste(TischNr).Erstellungsdatum = #12:00:00 AM#
            Else
                Tischliste(TischNr).Erstellungsdatum = Now
            End If
        End If

        Tischliste(TischNr).LetzteAenderung = Now

        Dim Summe As Double = 0
        Dim belegt As Boolean = False

        Tischliste(TischNr).MultiTisch = False

        ' This scans fixed positions 1 to 1000. For example, 2 × 3.50 plus 1 × 4.00 gives a Summe
        ' of 11.00.
        For x = 1 To 1000
            Summe = Summe + TischArtikelListe(x).Menge * TischArtikelListe(x).Preis
            If Not TischArtikelListe(x).Menge = 0 Then
                belegt = True
            End If
            If Not TischArtikelListe(x).Untertisch = 0 Then
                Tischliste(TischNr).MultiTisch = True
            End If
        Next

        Tischliste(TischNr).Summe = Summe

        If belegt = True Then
            Tischliste(TischNr).belegt = True
            If Tischliste(TischNr).Buchungs_ID = "" Then
                ' The ID is created once: 12 time digits, then the table number padded to four
                ' digits, for example "0007" for table 7.
                Tischliste(TischNr).Buchungs_ID = Now.ToString("yyMMddHHmmss") & TischNr.ToString("0000")

            End If
        Else
            Tischliste(TischNr).belegt = False
        End If


        ' This is overwritten on every save, so a save without the flag unlocks the table.
        Tischliste(TischNr).Gesperrt = TischAuchSperren

        SchreibeTischDatenbank(TischNr)

    End Sub

End Class
