Option Compare Text

Imports System.IO
Imports System.Net

''' <summary>
''' Gastro Online Shop: bearbeitet die Shopdaten GastroShopDaten(1) (GastroShop\konfig.bfpdat, LadeGastroshop /
''' SpeichereGastroShop) und schreibt die Shop-Webseite GastroShop\index.html aus den Artikeln mit Shopreihung 1-999.
''' Die Modulaktivierung wird in der Lizenzverwaltung eingetragen und hier nicht bearbeitet.
''' </summary>
Public Class frm_GastroOnlineshop

    ''' <summary>
    ''' The field layout is built from the GastroShopStruct type, with "Modulaktivierung" passed as
    ''' well, and then filled from GastroShopDaten(1). LadeGastroshop must run first so the fields
    ''' show the stored values.
    ''' </summary>
    Private Sub frm_GastroOnlineshop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LadeGastroshop()
        FelderAnlegen(TableLayoutPanel_Felder, GetType(GastroShopStruct), "Modulaktivierung")
        FelderZeigen(TableLayoutPanel_Felder, GastroShopDaten(1))
        Label_Status.Text = ""
    End Sub

    Sub SpeichereShopdaten()
        ' The edited record is written back into GastroShopDaten(1) before SpeichereGastroShop
        ' runs. Both buttons call this, so the web page is built from what the form currently
        ' shows, even if it was never saved.
        GastroShopDaten(1) = CType(FelderLesen(TableLayoutPanel_Felder, GastroShopDaten(1)), GastroShopStruct)
        SpeichereGastroShop()
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        SpeichereShopdaten()
        Label_Status.Text = "Gespeichert."
    End Sub

    Private Sub btn_Webseite_Click(sender As Object, e As EventArgs) Handles btn_Webseite.Click
        SpeichereShopdaten()
        Label_Status.Text = "Webseite erstellt: " & ErstelleShopWebseite()
    End Sub

    ''' <summary>Schreibt GastroShop\index.html und gibt den Pfad zurück.</summary>
    Function ErstelleShopWebseite() As String
        ' H turns Nothing into an empty string, HTML-encodes it and only then turns line breaks
        ' into <br>, so the tag itself is not escaped. Example: "A & B" CRLF "C" becomes "A &amp;
        ' B<br>C".
        Dim H As Func(Of String, String) = Function(t) WebUtility.HtmlEncode(t & "").Replace(vbCrLf, "<br>")
        Dim Shop As GastroShopStruct = GastroShopDaten(1)
        Dim Waehrung As String = " " & My.Settings.Waehrungskuerzel
        Dim Seite As New System.Text.StringBuilder
        Seite.AppendLine("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & H(Shop.Unternehmensbezeichnung) & "</title></head>")
        ' Logo and background are referenced by file name only. The copy loop further down puts
        ' those files next to index.html so the relative URLs resolve.
        Seite.AppendLine("<body style=""font-family:Arial" & If(Shop.Hintergrund <> "", ";background-image:url('" & H(Path.GetFileName(Shop.Hintergrund)) & "')", "") & """>")
        If Shop.Logo <> "" Then Seite.AppendLine("<img src=""" & H(Path.GetFileName(Shop.Logo)) & """ alt="""">")
        Seite.AppendLine("<h1>" & H(Shop.Titel1) & "</h1><h2>" & H(Shop.Titel2) & "</h2>")
        For Each Freitext As String In {Shop.Freitext1, Shop.Freitext2, Shop.Freitext3}
            If Freitext <> "" Then Seite.AppendLine("<p>" & H(Freitext) & "</p>")
        Next
        ' Shopreihung 1 = oben, 999 = unten, 0 = nicht im Shop.
        ArtikelSucheSQLGlobal = ""
        LadeArtikelDatenbank(0, "")
        ' Only articles with Shopreihung above 0 that are not modifiers are kept, sorted
        ' ascending. Math.Max keeps the count from going negative, so with 0 or 1 loaded articles
        ' the list is empty.
        Dim ShopArtikel = Enumerable.Range(1, Math.Max(0, MaxArtikelAnzahlLoaded - 1)).Select(Function(i) Artikelliste(i)).
            Where(Function(a) a.Shopreihung > 0 And Not a.Modifikator).OrderBy(Function(a) a.Shopreihung).ToList()
        ' Groups come in the order they first appear in the sorted list, so a group is placed by
        ' its lowest Shopreihung.
        For Each Gruppe As String In ShopArtikel.Select(Function(a) a.Artikelgruppe).Distinct()
            Seite.AppendLine("<h3>" & H(Gruppe) & "</h3><table>")
            For Each a In ShopArtikel.Where(Function(x) x.Artikelgruppe = Gruppe)
                ' A photo is linked only if the file exists. The link goes one folder up because
                ' index.html is written into the GastroShop subfolder.
                Dim Foto As String = Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", a.Artikelnummer & ".jpg")
                ' FormatNumber uses the current culture, so 12.5 shows as "12,50" plus the
                ' currency code on a German system.
                Seite.AppendLine("<tr><td>" & If(File.Exists(Foto), "<img src=""../Produktfotos/" & H(a.Artikelnummer) & ".jpg"" width=""120"" alt="""">", "") &
                                 "</td><td><b>" & H(a.Artikelbezeichnung) & "</b><br>" & H(a.Webtext) & "</td><td>" & FormatNumber(a.Preis1, 2) & Waehrung & "</td></tr>")
            Next
            Seite.AppendLine("</table>")
        Next
        If Shop.BestellfunktionAktiv Then
            Seite.AppendLine("<p>" & If(Shop.NurAbholung, "Nur Abholung. ", "") & If(Shop.NurLieferung, "Nur Lieferung. ", "") &
                             "Mindestbestellwert: " & FormatNumber(Shop.Mindestbestellwert, 2) & Waehrung & ", Zustellgebühr: " & FormatNumber(Shop.Zustellgebuehr, 2) & Waehrung &
                             If(Shop.KeineZustellgebuehrAb > 0, " (ab " & FormatNumber(Shop.KeineZustellgebuehrAb, 2) & Waehrung & " frei)", "") &
                             If(Shop.PLZ <> "", ", Liefergebiet: " & H(Shop.PLZ), "") & "</p>")
        End If
        If Shop.TextUnterGesamtbetrag <> "" Then Seite.AppendLine("<p>" & H(Shop.TextUnterGesamtbetrag) & "</p>")
        If Shop.Email <> "" Then Seite.AppendLine("<p>Kontakt: <a href=""mailto:" & H(Shop.Email) & """>" & H(Shop.Email) & "</a></p>")
        Seite.AppendLine("</body></html>")
        Dim Ordner As String = Path.Combine(FlexX_Datenverzeichnis, "GastroShop")
        Directory.CreateDirectory(Ordner)
        For Each Bild As String In {Shop.Logo, Shop.Hintergrund}
            ' The copy is skipped when the image already sits in the shop folder, since copying a
            ' file onto itself would fail. Older copies are overwritten.
            If Bild <> "" AndAlso File.Exists(Bild) AndAlso Path.GetDirectoryName(Path.GetFullPath(Bild)) <> Path.GetFullPath(Ordner).TrimEnd(Path.DirectorySeparatorChar) Then File.Copy(Bild, Path.Combine(Ordner, Path.GetFileName(Bild)), True)
        Next
        Dim Datei As String = Path.Combine(Ordner, "index.html")
        File.WriteAllText(Datei, Seite.ToString, System.Text.Encoding.UTF8)
        ' The returned path is shown in the status label.
        Return Datei
    End Function

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
