' Writes the edits made on the article form back into the in-memory article list, the database and
' the article list view, and logs the change. GeaendertenArtikelSpeichern first replaces every
' non-numeric number field with "0", compares the form against the stored record to decide whether
' anything changed, and then copies all fields into Artikelliste(ArtikelIndexInBearbeitung). It
' then passes that index to AktualisiereArtikelInDatenbank, redraws the matching list-view row
' with a colour that reflects the article's state, and writes log entries through
' SchreibeAenderungsProtokollEintrag. It relies on ArtikelIndexInBearbeitung being set to the
' record shown in the form before it is called. Option Compare Text makes every string comparison
' below case-insensitive.
Option Compare Text

Imports System.Drawing.Printing
Imports DPUruNet
Imports IDEALSoftware.VpeProfessional


Partial Public Class frm_Artikelstamm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the article currently open in the form. It does nothing at all, and writes no log
    ''' entry, when the current operator has no right to change articles or when the article number
    ''' is empty.
    ''' </summary>
    Public Sub GeaendertenArtikelSpeichern()
        ' Bediener(BedienerIndex) must point at the logged-in operator; its ArtikelAenderungsRecht
        ' flag gates the whole save.
        If Bediener(BedienerIndex).ArtikelAenderungsRecht = False Then
            Exit Sub
        End If

        ' An empty article number ends the save before any field is normalised or copied.
        If TextBox_Artikelnummer.Text = "" Then
            Exit Sub
        End If

        ' Each number field that fails IsNumeric is overwritten with "0" in the form itself. This
        ' is what lets the later CDbl and CInt calls run without throwing, so it must stay ahead
        ' of both the comparison block and the copy block.
        If Not IsNumeric(TextBox_Preis1.Text) Then TextBox_Preis1.Text = "0"
        If Not IsNumeric(TextBox_Preis2.Text) Then TextBox_Preis2.Text = "0"
        If Not IsNumeric(TextBox_Preis3.Text) Then TextBox_Preis3.Text = "0"
        If Not IsNumeric(TextBox_Preis4.Text) Then TextBox_Preis4.Text = "0"
        If Not IsNumeric(TextBox_Preis5.Text) Then TextBox_Preis5.Text = "0"
        If Not IsNumeric(TextBox_Preis6.Text) Then TextBox_Preis6.Text = "0"

        If Not IsNumeric(TextBox_EK.Text) Then TextBox_EK.Text = "0"          'ANPASSUNG
        If Not IsNumeric(TextBox_StaffelMenge.Text) Then TextBox_StaffelMenge.Text = "0"
        If Not IsNumeric(TextBox_StaffelProzente.Text) Then TextBox_StaffelProzente.Text = "0"

        If Not IsNumeric(TextBox_Lager1.Text) Then TextBox_Lager1.Text = "0"
        If Not IsNumeric(TextBox_Lager2.Text) Then TextBox_Lager2.Text = "0"
        If Not IsNumeric(TextBox_Lager3.Text) Then TextBox_Lager3.Text = "0"
        If Not IsNumeric(TextBox_Mindestlagerstand.Text) Then TextBox_Mindestlagerstand.Text = "0"
        If Not IsNumeric(TextBox_Lagerstandswarnung.Text) Then TextBox_Lagerstandswarnung.Text = "0"

        ' The stock warning value goes into the application settings, not into the article record,
        ' so it applies to every article rather than just this one. Because it passed IsNumeric,
        ' CInt cannot fail, but it rounds fractions to a whole number.
        My.Settings.Lagerstandswarnung = CInt(TextBox_Lagerstandswarnung.Text)

        ' The tax combo boxes are normalised the same way, because their text can be typed freely
        ' and is converted with CDbl below.
        If Not IsNumeric(ComboBox_Steuer1.Text) Then ComboBox_Steuer1.Text = "0"
        If Not IsNumeric(ComboBox_Steuer2.Text) Then ComboBox_Steuer2.Text = "0"
        If Not IsNumeric(ComboBox_Steuer3.Text) Then ComboBox_Steuer3.Text = "0"
        If Not IsNumeric(ComboBox_Steuer4.Text) Then ComboBox_Steuer4.Text = "0"
        If Not IsNumeric(ComboBox_Steuer5.Text) Then ComboBox_Steuer5.Text = "0"
        If Not IsNumeric(ComboBox_Steuer6.Text) Then ComboBox_Steuer6.Text = "0"

        ' The shared flag is cleared here so that only differences found in this call can trigger
        ' the CHANGE log entry at the end. Any single differing field sets it; none of the checks
        ' clears it again.
        ArtikeldatenWurdenGeaendert = False

        'Wurden Artikeldaten geändert?
        If Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer <> TextBox_Artikelnummer.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Artikelbezeichnung <> TextBox_Artikelbezeichnung.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Artikelgruppe <> ComboBox_Artikelgruppe.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Speisenfolge <> ComboBox_Speisenfolge.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Zusatztext <> TextBox_ArtikelZusatztext.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).EAN <> TextBox_EAN.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        ' Compares the stored number as text, so a value that reads the same as a number but is
        ' written differently counts as a change. For example, a stored 5 and a typed "05" differ.
        If Artikelliste(ArtikelIndexInBearbeitung).Shopreihung.ToString() <> TextBox_Shopreihung.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        ' Number fields are compared after converting them to Double, so formatting does not count
        ' as a change. For example, "1.50" and a stored 1.5 are equal and set no flag.
        If Artikelliste(ArtikelIndexInBearbeitung).Preis1 <> CDbl(TextBox_Preis1.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Preis2 <> CDbl(TextBox_Preis2.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Preis3 <> CDbl(TextBox_Preis3.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Preis4 <> CDbl(TextBox_Preis4.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Preis5 <> CDbl(TextBox_Preis5.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Preis6 <> CDbl(TextBox_Preis6.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Steuer1 <> CDbl(ComboBox_Steuer1.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Steuer2 <> CDbl(ComboBox_Steuer2.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Steuer3 <> CDbl(ComboBox_Steuer3.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Steuer4 <> CDbl(ComboBox_Steuer4.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Steuer5 <> CDbl(ComboBox_Steuer5.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Steuer6 <> CDbl(ComboBox_Steuer6.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).EK <> CDbl(TextBox_EK.Text) Then                                      'ANPASSUNG
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).MengenStaffel <> CDbl(TextBox_StaffelMenge.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).MengenProzent <> CDbl(TextBox_StaffelProzente.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        ' Check boxes are compared directly with the stored Boolean values.
        If Artikelliste(ArtikelIndexInBearbeitung).VariablerVerkaufspreis <> CheckBox_VariablerVerkaufspreis.Checked Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Lieferant <> ComboBox_Lieferant.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Lager1 <> CDbl(TextBox_Lager1.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Lager2 <> CDbl(TextBox_Lager2.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Lager3 <> CDbl(TextBox_Lager3.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Mindestlagerstand <> CDbl(TextBox_Mindestlagerstand.Text) Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).LagerstandAufTaste <> CheckBox_LagerstandAufArtikeltaste.Checked Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Gebinde <> ComboBox_Gebinde.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Gutschein <> CheckBox_Gutschein.Checked Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Modifikator <> CheckBox_Modifikator.Checked Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).AllergeneInfo <> TextBox_Allergene.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).Folgeartikel <> TextBox_Folgeartikel.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).FolgeartikelOpt <> TextBox_FolgeartikelOpt.Text Then
            ArtikeldatenWurdenGeaendert = True
        End If

        If Artikelliste(ArtikelIndexInBearbeitung).NurFolgeArtikel <> CheckBox_NurFolgeArtikel.Checked Then
            ArtikeldatenWurdenGeaendert = True
        End If

        'Daten übernehmen
        Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer = TextBox_Artikelnummer.Text
        ' Only the fields compared above decide whether a CHANGE entry is logged. Webtext,
        ' Bondrucker1/2, Waagenartikel, KeinAHPreis and KeinRabatt are copied below without any
        ' comparison.
        Artikelliste(ArtikelIndexInBearbeitung).Artikelbezeichnung = TextBox_Artikelbezeichnung.Text
        Artikelliste(ArtikelIndexInBearbeitung).Artikelgruppe = ComboBox_Artikelgruppe.Text
        Artikelliste(ArtikelIndexInBearbeitung).Speisenfolge = ComboBox_Speisenfolge.Text
        Artikelliste(ArtikelIndexInBearbeitung).Zusatztext = TextBox_ArtikelZusatztext.Text
        Artikelliste(ArtikelIndexInBearbeitung).EAN = TextBox_EAN.Text

        ' Shopreihung is normalised only at this point, after the comparison. A non-numeric entry
        ' is therefore first seen as a change and then stored as 0.
        If Not IsNumeric(TextBox_Shopreihung.Text) Then TextBox_Shopreihung.Text = "0"
        Artikelliste(ArtikelIndexInBearbeitung).Shopreihung = CInt(TextBox_Shopreihung.Text)

        Artikelliste(ArtikelIndexInBearbeitung).Webtext = TextBox_Webtext.Text
        Artikelliste(ArtikelIndexInBearbeitung).Bondrucker1 = ComboBox_Bondrucker1.Text
        Artikelliste(ArtikelIndexInBearbeitung).Bondrucker2 = ComboBox_Bondrucker2.Text

        ' These CDbl calls re-read the form text that was already normalised above, so they
        ' convert the same values that were compared.
        Artikelliste(ArtikelIndexInBearbeitung).Preis1 = CDbl(TextBox_Preis1.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Preis2 = CDbl(TextBox_Preis2.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Preis3 = CDbl(TextBox_Preis3.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Preis4 = CDbl(TextBox_Preis4.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Preis5 = CDbl(TextBox_Preis5.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Preis6 = CDbl(TextBox_Preis6.Text)

        Artikelliste(ArtikelIndexInBearbeitung).Steuer1 = CDbl(ComboBox_Steuer1.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Steuer2 = CDbl(ComboBox_Steuer2.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Steuer3 = CDbl(ComboBox_Steuer3.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Steuer4 = CDbl(ComboBox_Steuer4.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Steuer5 = CDbl(ComboBox_Steuer5.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Steuer6 = CDbl(ComboBox_Steuer6.Text)

        Artikelliste(ArtikelIndexInBearbeitung).EK = CDbl(TextBox_EK.Text)     'ANPASSUNG
        Artikelliste(ArtikelIndexInBearbeitung).MengenStaffel = CDbl(TextBox_StaffelMenge.Text)
        Artikelliste(ArtikelIndexInBearbeitung).MengenProzent = CDbl(TextBox_StaffelProzente.Text)
        Artikelliste(ArtikelIndexInBearbeitung).VariablerVerkaufspreis = CheckBox_VariablerVerkaufspreis.Checked

        Artikelliste(ArtikelIndexInBearbeitung).Lieferant = ComboBox_Lieferant.Text
        Artikelliste(ArtikelIndexInBearbeitung).Lager1 = CDbl(TextBox_Lager1.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Lager2 = CDbl(TextBox_Lager2.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Lager3 = CDbl(TextBox_Lager3.Text)
        Artikelliste(ArtikelIndexInBearbeitung).Mindestlagerstand = CDbl(TextBox_Mindestlagerstand.Text)

        ' Waagenartikel is stored here and later chooses the green row colour, although a change
        ' to it alone does not set ArtikeldatenWurdenGeaendert.
        Artikelliste(ArtikelIndexInBearbeitung).Waagenartikel = CheckBox_Waagenartikel.Checked
        Artikelliste(ArtikelIndexInBearbeitung).LagerstandAufTaste = CheckBox_LagerstandAufArtikeltaste.Checked
        Artikelliste(ArtikelIndexInBearbeitung).Gebinde = ComboBox_Gebinde.Text
        Artikelliste(ArtikelIndexInBearbeitung).Gutschein = CheckBox_Gutschein.Checked
        Artikelliste(ArtikelIndexInBearbeitung).Modifikator = CheckBox_Modifikator.Checked
        Artikelliste(ArtikelIndexInBearbeitung).KeinAHPreis = CheckBox_AHKeinPreis.Checked
        Artikelliste(ArtikelIndexInBearbeitung).KeinRabatt = CheckBox_KeinRabatt.Checked
        Artikelliste(ArtikelIndexInBearbeitung).AllergeneInfo = TextBox_Allergene.Text
        Artikelliste(ArtikelIndexInBearbeitung).Folgeartikel = TextBox_Folgeartikel.Text
        Artikelliste(ArtikelIndexInBearbeitung).FolgeartikelOpt = TextBox_FolgeartikelOpt.Text
        Artikelliste(ArtikelIndexInBearbeitung).NurFolgeArtikel = CheckBox_NurFolgeArtikel.Checked

        ' The database update is handed only the index, and it runs after every field of the
        ' in-memory record has been filled. Moving this call above the copy block would persist
        ' the old values.
        AktualisiereArtikelInDatenbank(ArtikelIndexInBearbeitung)


        'Listviewitem aktualisieren
        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(1).Text = Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer
        ' List-view rows are zero-based while Artikelliste is addressed from
        ' ArtikelIndexInBearbeitung, so the row is found at index minus one. Sub-item 0 is left
        ' untouched.
        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(2).Text = Artikelliste(ArtikelIndexInBearbeitung).Artikelbezeichnung
        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(3).Text = Artikelliste(ArtikelIndexInBearbeitung).Artikelgruppe

        ' FormatNumber with 2 digits uses the current culture's separators, so 4.5 is shown as
        ' 4.50 or 4,50.
        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(4).Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Preis1, 2)

        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(5).Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Steuer1, 2)

        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(6).Text = Artikelliste(ArtikelIndexInBearbeitung).Bondrucker1
        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(7).Text = Artikelliste(ArtikelIndexInBearbeitung).Speisenfolge

        ' The stock column shows the sum of the three stores. For example, Lager1 3, Lager2 2.5
        ' and Lager3 0 display as 5.50.
        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(8).Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Lager1 + Artikelliste(ArtikelIndexInBearbeitung).Lager2 + Artikelliste(ArtikelIndexInBearbeitung).Lager3, 2)

        'Farbe in der Listview festlegen
        If Artikelliste(ArtikelIndexInBearbeitung).Artikelgruppe = "" And Artikelliste(ArtikelIndexInBearbeitung).Modifikator = False Or
               Artikelliste(ArtikelIndexInBearbeitung).Artikelbezeichnung = "" Or
               Artikelliste(ArtikelIndexInBearbeitung).Artikelgruppe = "" And Artikelliste(ArtikelIndexInBearbeitung).Preis1 <> 0 Then


            'Für fehlerhafte Artikel - Farbe Orange-Rot
            For SpaltenZaehler As Integer = 0 To listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems.Count - 1
                ' In the condition above, And binds tighter than Or. A row is therefore marked
                ' faulty when it has no group and is not a modifier, or has no name, or has no
                ' group and a non-zero Preis1. For example, a modifier with no group and a Preis1
                ' of 2 is still marked orange-red.
                listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(SpaltenZaehler).ForeColor = Color.OrangeRed
            Next
        Else
            ' Only the first matching state decides the colour, checked in this order: faulty,
            ' modifier, voucher, scale article, variable price, then black. An article that is
            ' both a voucher and a scale article is shown blue.
            If Artikelliste(ArtikelIndexInBearbeitung).Modifikator = True Then

                'Für Modifikatoren - Farbe grau
                For SpaltenZaehler As Integer = 0 To listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems.Count - 1
                    listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(SpaltenZaehler).ForeColor = Color.Gray
                Next
            Else
                If Artikelliste(ArtikelIndexInBearbeitung).Gutschein = True Then

                    'Für Gutscheine - Farbe blau
                    For SpaltenZaehler As Integer = 0 To listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems.Count - 1
                        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(SpaltenZaehler).ForeColor = Color.Blue
                    Next
                Else

                    If Artikelliste(ArtikelIndexInBearbeitung).Waagenartikel = True Then

                        'Für Waagenartikel - Farbe grün
                        For SpaltenZaehler As Integer = 0 To listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems.Count - 1
                            listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(SpaltenZaehler).ForeColor = Color.Green
                        Next
                    Else

                        If Artikelliste(ArtikelIndexInBearbeitung).VariablerVerkaufspreis Then

                            'Für Artikel mit variablem Verkaufspreis - Farbe purpur
                            For SpaltenZaehler As Integer = 0 To listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems.Count - 1
                                listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(SpaltenZaehler).ForeColor = Color.Purple
                            Next
                        Else

                            'Für übrige Artikel - Farbe schwarz
                            For SpaltenZaehler As Integer = 0 To listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems.Count - 1
                                listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(SpaltenZaehler).ForeColor = Color.Black
                            Next
                        End If

                    End If

                End If

            End If

        End If

        'prüfen, ob Artikel fehlerhaft ist
        If Artikelliste(ArtikelIndexInBearbeitung).Steuer1 <> Steuersatz(1) And
           Artikelliste(ArtikelIndexInBearbeitung).Steuer1 <> Steuersatz(2) And
           Artikelliste(ArtikelIndexInBearbeitung).Steuer1 <> Steuersatz(3) And
           Artikelliste(ArtikelIndexInBearbeitung).Steuer1 <> Steuersatz(4) Then

            ' Only Preis1's tax column gets a background mark, when Steuer1 matches none of the
            ' four rates Steuersatz(1) to (4). For example, with rates 20, 10, 13 and 0, a Steuer1
            ' of 19 is marked.
            listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(5).BackColor = Color.OrangeRed

            ' The warning label is only switched on here; a valid article does not hide it again,
            ' because it may refer to other rows.
            Label_FehlerhafterArtikelVorhanden.Visible = True
        Else
            ' The background is reset to white so that an earlier orange-red mark disappears once
            ' the tax rate is valid again.
            listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).SubItems(5).BackColor = Color.White
        End If


        ' LagerStandWurdeManuellGeaendert is set outside this method, and this block logs it
        ' independently of ArtikeldatenWurdenGeaendert. As a result, one save can write both a
        ' STORE and a CHANGE entry.
        If LagerStandWurdeManuellGeaendert = True Then
            ' The stock entry uses the form text of the three store fields, which were already
            ' normalised to numbers above, and passes 0 as its amount.
            SchreibeAenderungsProtokollEintrag(2, 0, BedienerIndex, 0, "STORE: " & Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer & " " & Artikelliste(ArtikelIndexInBearbeitung).Artikelbezeichnung & " L1/2/3:" & TextBox_Lager1.Text & "/" & TextBox_Lager2.Text & "/:" & TextBox_Lager3.Text, "", 0)
            LagerStandWurdeManuellGeaendert = False
        End If

        ' The CHANGE entry passes the new Preis1 as its amount, and the flag is cleared afterwards
        ' so that a second save without edits logs nothing further.
        If ArtikeldatenWurdenGeaendert Then
            SchreibeAenderungsProtokollEintrag(2, Artikelliste(ArtikelIndexInBearbeitung).Preis1, BedienerIndex, 0, "CHANGE " & Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer & " " & Artikelliste(ArtikelIndexInBearbeitung).Artikelbezeichnung, "", 0)
            ArtikeldatenWurdenGeaendert = False
        End If

    End Sub
End Class
