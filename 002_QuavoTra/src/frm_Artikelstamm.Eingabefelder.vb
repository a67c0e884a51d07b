' Event handlers and helpers of the article master form: deleting an article, showing its recipe
' and groups, listing and tidying follow-up articles, naming price groups, choosing receipt
' printers and managing the product photo. They share state with the rest of the form: the 1-based
' Artikelliste array up to MaxArtikelAnzahlLoaded, ArtikelIndexInBearbeitung as the article being
' edited, and My.Settings for printing and price labels. Deletion first scans the fixed and
' optional follow-up lists of each loaded article, then asks for confirmation, logs, deletes,
' reloads and switches to the first article. Option Compare Text makes each = and <> string
' comparison here case-insensitive, including article numbers, EANs and the 'add printer ...'
' entry.
Option Compare Text
Imports IDEALSoftware.VPE
Imports System.Runtime.CompilerServices
Imports System
Partial Public Class frm_Artikelstamm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refuses deletion while the article's number appears in any follow-up list. Otherwise, after
    ''' confirmation, it logs the change and deletes the record and its recipe. It then reloads the
    ''' list with the current search filter and switches the form to the first article.
    ''' </summary>
    Private Sub btn_loeschen_Click(sender As System.Object, e As System.EventArgs) Handles btn_loeschen.Click
        ' Artikel löschen

        ' Sicherstellen, dass Artikel nirgends als Folgeartikel verwendet wird.
        Dim FolgeartikelSplit() As String
        Dim FolgeartikelSplit2() As String
        Dim AntwortMsgbox As Integer

        ' Scans indices 1 to MaxArtikelAnzahlLoaded, including the edited article itself, so an
        ' article naming itself as a follow-up also blocks. Entries are split on commas and
        ' trimmed: FolgeartikelOpt "100, 200" yields "100" and " 200", and the trimmed "200"
        ' matches article number 200. The first hit shows a message and leaves before anything is
        ' changed.
        For i = 1 To MaxArtikelAnzahlLoaded
            If Artikelliste(i).FolgeartikelOpt IsNot Nothing Then
                FolgeartikelSplit = Artikelliste(i).FolgeartikelOpt.Split(","c)

                For ii = 0 To FolgeartikelSplit.Count - 1
                    If Trim(FolgeartikelSplit(ii)) = Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer Then
                        MessageboxSelf("Dieser Artikel kann nicht gelöscht werden, da er in einem Folgeartikel (optional) im Artikel " & Artikelliste(i).Artikelbezeichnung & " vorkommt: ", "Kann nicht gelöscht werden!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next
            End If

            ' Same check for the fixed list; the message text names which kind of list was hit.
            If Artikelliste(i).Folgeartikel IsNot Nothing Then
                FolgeartikelSplit2 = Artikelliste(i).Folgeartikel.Split(","c)

                For ii = 0 To FolgeartikelSplit2.Count - 1
                    If Trim(FolgeartikelSplit2(ii)) = Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer Then
                        MessageboxSelf("Dieser Artikel kann nicht gelöscht werden, da er in einem Folgeartikel (fix) im Artikel " & Artikelliste(i).Artikelbezeichnung & " vorkommt: ", "Kann nicht gelöscht werden!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next
            End If
        Next

        AntwortMsgbox = MessageboxSelf("Möchten Sie diesen Artikel wirklich unwiderruflich löschen?", "Artikel löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        ' Only a return of 7 aborts; 7 is the No value of both DialogResult and MsgBoxResult, so
        ' any other answer goes on to delete.
        If AntwortMsgbox = 7 Then
            Exit Sub
        End If

        ' The change-log entry is written before deleting, while
        ' Artikelliste(ArtikelIndexInBearbeitung) still holds the number and name it records;
        ' after the reload below that slot holds a different article.
        SchreibeAenderungsProtokollEintrag(2, 0, BedienerIndex, 0, "Artikel gelöscht: " & Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer & " " & Artikelliste(ArtikelIndexInBearbeitung).Artikelbezeichnung, "", 0L)

        ' Both calls take the article number, not the index, and run before the list is reloaded.
        LoescheArtikelAusDerDatenbank(Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer)
        LoescheRezepturKomplett(Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer)

        If Not TextBox_suche.Text = "" Then
            ' Single quotes are doubled because the search text is placed inside single-quoted
            ' LIKE literals, e.g. O'Neil becomes O''Neil. The filter matches the text anywhere in
            ' number, name, extra text, web text, EAN or supplier.
            Dim Suchtext As String = TextBox_suche.Text.Replace("'", "''")
            ArtikelSucheSQLGlobal = " WHERE (Artikelnummer LIKE '%" & Suchtext & "%' or Artikelbezeichnung LIKE '%" & Suchtext & "%' or Zusatztext LIKE '%" & Suchtext & "%' or Webtext LIKE '%" & Suchtext & "%' or EAN LIKE '%" & Suchtext & "%' or Lieferant LIKE '%" & Suchtext & "%')"
        End If

        LadeArtikelDatenbank(0, "")

        ' Cleared right after the reload, so the global is empty again whether or not a search
        ' text was used.
        ArtikelSucheSQLGlobal = ""

        ZeigeArtikelInListview()

        ' After a delete, the form shows the first article (index 1). Items(0) is selected only
        ' when at least one article remains in the list.
        ArtikelIndexInBearbeitung = 1

        ' Runs after the index is set to 1, so the form shows whatever now sits in slot 1 of the
        ' reloaded Artikelliste.
        ZeigeAktuellenArtikelAmFormular()

        If listview_Artikel.Items.Count > 0 Then
            listview_Artikel.Items(0).Selected = True
            listview_Artikel.Items(0).Focused = True
        End If

        TextBox_Artikelnummer.Focus()

        ' Both side panels are hidden after a delete; TextBox_FolgeartikelOpt_GotFocus shows the
        ' modifier panel again when that box is entered.
        Panel_Modifikatoren.Visible = False
        Panel_Alergene.Visible = False
    End Sub
    ''' <summary>
    ''' Loads the recipe for the number currently typed in TextBox_Artikelnummer, not for
    ''' ArtikelIndexInBearbeitung, and rebuilds the list from Rezepturen. The loop runs 1 to
    ''' MaxRezepturenLoaded - 1, so with MaxRezepturenLoaded = 4 rows 1, 2 and 3 are listed, and
    ''' with 1 or less none are.
    ''' </summary>
    Sub ZeigeRezeptur()
        ' Rezeptur in die Rezepturliste darstellen
        ' vorher Rezeptur laden
        LadeArtikelRezeptur(TextBox_Artikelnummer.Text)
        ListView_Rezeptur.Items.Clear()

        For i = 1 To MaxRezepturenLoaded - 1
            ' Column one holds the running position i; UseItemStyleForSubItems = False lets each
            ' sub-item keep its own font and colours.
            With ListView_Rezeptur.Items.Add(CStr(i))
                .UseItemStyleForSubItems = False
                .SubItems.Add(Rezepturen(i).RezepturArtikelnummer)
                .SubItems.Add(CStr(Rezepturen(i).Lager))
                ' The amount is shown with a percent sign appended, e.g. 25 becomes "25 %".
                .SubItems.Add(Rezepturen(i).RezepturMenge & " %")
            End With
        Next
    End Sub
    ''' <summary>
    ''' A click anywhere in the recipe list runs the btn_rezeptur handler, the same as pressing that
    ''' button.
    ''' </summary>
    Private Sub ListView_Rezeptur_Click(sender As Object, e As System.EventArgs) Handles ListView_Rezeptur.Click
        btn_rezeptur.PerformClick()
    End Sub
    ''' <summary>
    ''' Slots 1 to MaxArtikelGruppenEver with an empty name are skipped, so a combo index no longer
    ''' equals the group's array index once a gap exists; with slot 2 empty, combo index 1 is group
    ''' 3.
    ''' </summary>
    Sub ZeigeArtikelGruppeInCombo()
        ' Anzeigen der Artikelgruppe
        ComboBox_Artikelgruppe.Items.Clear()

        For i = 1 To MaxArtikelGruppenEver
            If Artikelgruppen(i).Name <> "" Then
                ComboBox_Artikelgruppe.Items.Add(Artikelgruppen(i).Name)
            End If
        Next

    End Sub
    Private Sub ComboBox_Artikelgruppe_Click(sender As Object, e As System.EventArgs) Handles ComboBox_Artikelgruppe.Click
        ' Opens the drop-down on click only while the text is shorter than 5 characters: empty or
        ' "Bar" opens it, "Getränke" does not.
        If ComboBox_Artikelgruppe.Text.Length < 5 Then
            ComboBox_Artikelgruppe.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Marking each key press as handled discards typed characters in all five tax combos, so
    ''' typing cannot change their text; only picking from the list does.
    ''' </summary>
    Private Sub ComboBox_Steuer2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox_Steuer2.KeyPress, ComboBox_Steuer3.KeyPress, ComboBox_Steuer4.KeyPress, ComboBox_Steuer5.KeyPress, ComboBox_Steuer6.KeyPress
        ' Nichts zulassen, per übermittlung der Taste
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Opens the list on click only while no course is chosen; typed characters are discarded by
    ''' the KeyPress handler below.
    ''' </summary>
    Private Sub ComboBox_Speisenfolge_Click(sender As Object, e As System.EventArgs) Handles ComboBox_Speisenfolge.Click
        ' Herunterdrücken
        If ComboBox_Speisenfolge.Text = "" Then
            ComboBox_Speisenfolge.DroppedDown = True
        End If
    End Sub
    Private Sub ComboBox_Speisenfolge_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox_Speisenfolge.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Click is raised by a user's click but not when Checked is set in code, so only a user's
    ''' click writes the global receipt-print setting, saves it and calls ExportSettings.
    ''' </summary>
    Private Sub CheckBox_BelegdruckGlobal_Click(sender As Object, e As System.EventArgs) Handles CheckBox_BelegdruckGlobal.Click
        My.Settings.Belegdruck = CheckBox_BelegdruckGlobal.Checked
        My.Settings.Save()
        ExportSettings("")
    End Sub
    ''' <summary>
    ''' Shows the fixed follow-up list as number and name per line. Numbers not found in
    ''' Artikelliste are left out without notice, and each empty entry from a doubled, leading or
    ''' trailing comma adds a warning line; "100,,200" gives three entries, the middle one empty.
    ''' </summary>
    Private Sub btn_Folgeartikel_Click(sender As System.Object, e As System.EventArgs) Handles btn_Folgeartikel.Click
        ' Buttonbeschriftung fixe Folgeartikel
        Dim FolgeartikelList As String = ""
        Dim SplitArray() As String

        If TextBox_Folgeartikel.Text = "" Then
            MessageboxSelf("Keine fixen Folgeartikel definiert", "Fixe Folgeartikel Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            Exit Sub
        End If

        SplitArray = Split(TextBox_Folgeartikel.Text, ",")

        For i = 0 To SplitArray.Length - 1
            If SplitArray(i) <> "" Then
                ' Artikelnummer durch Artikelbezeichnung erstezen
                For ii = 1 To MaxArtikelAnzahlLoaded
                    If Artikelliste(ii).Artikelnummer = Trim(SplitArray(i)) Then
                        FolgeartikelList = FolgeartikelList & Trim(SplitArray(i)) & " " & Artikelliste(ii).Artikelbezeichnung & vbCrLf
                        Exit For
                    End If
                Next
            Else
                FolgeartikelList = FolgeartikelList & "### ein Komma zuviel ###" & vbCrLf
            End If
        Next

        MessageboxSelf("Alle fixen Folgeartikel:" & vbCrLf & vbCrLf & FolgeartikelList, "Fixe Folgeartikel Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub
    ''' <summary>
    ''' Handles btn_zwingend and does for TextBox_FolgeartikelOpt, the optional list, what
    ''' btn_Folgeartikel_Click does for the fixed list, with the same skipping of unknown numbers
    ''' and warning lines for empty entries.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btn_zwingend.Click
        ' Buttonbeschriftung zwingende Optionen
        Dim FolgeartikelList As String = ""
        Dim SplitArray() As String

        If TextBox_FolgeartikelOpt.Text = "" Then
            MessageboxSelf("Keine optionalen Folgeartikel definiert", "Folgeartikel Auswahl Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            Exit Sub
        End If

        SplitArray = Split(TextBox_FolgeartikelOpt.Text, ",")

        For i = 0 To SplitArray.Length - 1
            If SplitArray(i) <> "" Then
                ' Artikelnummer durch Artikelbezeichnung erstezen
                For ii = 1 To MaxArtikelAnzahlLoaded
                    If Artikelliste(ii).Artikelnummer = Trim(SplitArray(i)) Then
                        FolgeartikelList = FolgeartikelList & Trim(SplitArray(i)) & " " & Artikelliste(ii).Artikelbezeichnung & vbCrLf
                        Exit For
                    End If
                Next
            Else
                FolgeartikelList = FolgeartikelList & "### ein Komma zuviel ###" & vbCrLf
            End If
        Next

        MessageboxSelf("Alle optionalen Folgeartikel:" & vbCrLf & vbCrLf & FolgeartikelList, "Folgeartikel Auswahl Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

    End Sub

    ''' <summary>
    ''' Places the modifier panel at fixed coordinates and hides the allergen panel, so of the two
    ''' only the modifier panel is visible.
    ''' </summary>
    Private Sub TextBox_FolgeartikelOpt_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_FolgeartikelOpt.GotFocus
        ' Haupt-ListView gegenüber artikel Modifikatoren anzeigen
        Panel_Modifikatoren.Left = 143
        Panel_Modifikatoren.Top = 100
        Panel_Modifikatoren.Width = 331
        Panel_Modifikatoren.Height = 505
        ' Modifikatorenlistezeigen runs only when the panel was hidden, so re-entering the box
        ' while the panel is up does not rebuild its list.
        If Panel_Modifikatoren.Visible = False Then Modifikatorenlistezeigen()

        Panel_Alergene.Visible = False
        Panel_Modifikatoren.Visible = True
    End Sub
    ''' <summary>
    ''' Cleans the optional list in a fixed order: special characters first, then
    ''' PruefeObFolgeartikelExistieren, whose returned text replaces the box content, then comma
    ''' tidying.
    ''' </summary>
    Private Sub TextBox_FolgeartikelOpt_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_FolgeartikelOpt.LostFocus
        ' Optionale Folgeartikel auf Richtigkeit prüfen und eventuelle Fehler entfernen
        ' Zuerst Sonderzeichen entfernen
        TextBox_FolgeartikelOpt.Text = EntferneSonderzeichen(TextBox_FolgeartikelOpt.Text)

        ' Sicherstellen, dass alle Optionalen Foogeartikel auch existieren
        TextBox_FolgeartikelOpt.Text = PruefeObFolgeartikelExistieren(TextBox_FolgeartikelOpt.Text)

        ' Doppelte Kommas entfernen
        TextBox_FolgeartikelOpt.Text = TextBox_FolgeartikelOpt.Text.Replace(",,", ",")
        ' Each Replace pass turns a run of n commas into ceil(n/2), so three passes reduce runs of
        ' up to 8 commas to one, e.g. 4 → 2 → 1; a run of 9 ends as 2.
        TextBox_FolgeartikelOpt.Text = TextBox_FolgeartikelOpt.Text.Replace(",,", ",")
        TextBox_FolgeartikelOpt.Text = TextBox_FolgeartikelOpt.Text.Replace(",,", ",")

        ' Falls das letzte Zeichen ein Komma ist -> dieses entfernen
        If Strings.Right(TextBox_FolgeartikelOpt.Text, 1) = "," Then
            ' Only one trailing and one leading comma are removed: ",100,,,200," → ",100,200," →
            ' ",100,200" → "100,200". On empty text Left and Right return empty strings, so
            ' nothing changes.
            TextBox_FolgeartikelOpt.Text = Strings.Left(TextBox_FolgeartikelOpt.Text, Len(TextBox_FolgeartikelOpt.Text) - 1)
        End If

        ' Falls das erste Zeichen ein Komma ist -> dieses entfernen
        If Strings.Left(TextBox_FolgeartikelOpt.Text, 1) = "," Then
            TextBox_FolgeartikelOpt.Text = Strings.Right(TextBox_FolgeartikelOpt.Text, Len(TextBox_FolgeartikelOpt.Text) - 1)
        End If
    End Sub
    ''' <summary>
    ''' Warns only after Return, with the Barcodewarnung setting on and at least 10 characters
    ''' entered. Each other article with the same EAN gets its own message; the edited article is
    ''' skipped, and the entry is neither cleared nor blocked.
    ''' </summary>
    Private Sub TextBox_EAN_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_EAN.KeyUp
        ' Nachschauen ob EAN bereits vergeben ist
        If e.KeyCode = Keys.Return And My.Settings.Barcodewarnung = True And TextBox_EAN.Text.Length > 9 Then
            For i = 1 To MaxArtikelAnzahlLoaded
                If Artikelliste(i).EAN = TextBox_EAN.Text And Not (ArtikelIndexInBearbeitung = i) Then
                    MessageboxSelf("Dieser EAN ist bereits beim Artikel " & Artikelliste(i).Artikelnummer & " " & Artikelliste(i).Artikelbezeichnung & " in Verwendung!", "Doppelter EAN", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Widens and enlarges the extra-text box while it has focus;
    ''' TextBox_ArtikelZusatztext_LostFocus restores Left 112, Width 248 and Height 20, so the two
    ''' sets of numbers belong together.
    ''' </summary>
    Private Sub TextBox_ArtikelZusatztext_GotFocus(sender As Object, e As System.EventArgs)
        TextBox_ArtikelZusatztext.Left = 6
        TextBox_ArtikelZusatztext.Width = 354
        TextBox_ArtikelZusatztext.Height = 60
    End Sub
    ''' <summary>
    ''' The 255 limit is checked on name plus extra text together. When exceeded, one character is
    ''' cut from the end of the extra text: 250 + 6 = 256 loses one and reaches 255.
    ''' </summary>
    Private Sub TextBox_ArtikelZusatztext_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Überprüfen ob zuviele Zeichen eingegeben worden sind
        If (TextBox_Artikelbezeichnung.Text & TextBox_ArtikelZusatztext.Text).Length > 255 Then
            MessageboxSelf("Artikelbezeichnung und Artikel Zusatztext dürfen einzeln und zusammengerechnet maximal 255 Zeichen enthalten!", "Zu viele Zeichen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox_ArtikelZusatztext.Text = Strings.Left(TextBox_ArtikelZusatztext.Text, Len(TextBox_ArtikelZusatztext.Text) - 1)
        End If
    End Sub
    Private Sub TextBox_ArtikelZusatztext_LostFocus(sender As Object, e As System.EventArgs)
        ' Special characters are removed before the box shrinks back to its one-line size.
        TextBox_ArtikelZusatztext.Text = EntferneSonderzeichen(TextBox_ArtikelZusatztext.Text)

        TextBox_ArtikelZusatztext.Left = 112
        TextBox_ArtikelZusatztext.Width = 248
        TextBox_ArtikelZusatztext.Height = 20
    End Sub
    Private Sub TextBox_ArtikelZusatztext_TextChanged(sender As Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Any key release in the three stock boxes sets the flag, navigation keys included; stock text
    ''' set from code raises no KeyUp and leaves it unchanged. Nothing here resets it.
    ''' </summary>
    Private Sub TextBox_Lager1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Lager1.KeyUp, TextBox_Lager2.KeyUp, TextBox_Lager3.KeyUp
        ' Boolean für Datenbankeintrag auf True stellen
        LagerStandWurdeManuellGeaendert = True
    End Sub
    Private Sub TextBox_Lager1_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_Lager1.TextChanged

    End Sub
    Private Sub TextBox_Lager2_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_Lager2.TextChanged

    End Sub
    Private Sub TextBox_Lager3_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_Lager3.TextChanged

    End Sub
    ''' <summary>
    ''' Asks for a new label for price group PGr, 2 to 5; any other value asks nothing but still
    ''' applies the defaults and saves. An empty answer becomes the default, e.g. PGr 3 cleared
    ''' gives "Preis 3".
    ''' </summary>
    Sub PreisBezeichnungEingeben(ByVal PGr As Integer)
        ' Declared without a type, so it holds whatever InputboxSelf returns and is turned into a
        ' string with ToString.
        Dim EingegebeneBezeichnung

        Select Case PGr
            Case 2
                EingegebeneBezeichnung = InputboxSelf("Bitte geben Sie eine Bezeichnung für diese Preisgruppe ein. Lassen Sie das Feld leer um die Bezeichnung Standard 'Preis X' zu belassen.", "Preisgruppe umbenennen", My.Settings.PreisBezeichnung2, False)
                My.Settings.PreisBezeichnung2 = EingegebeneBezeichnung.ToString
            Case 3
                EingegebeneBezeichnung = InputboxSelf("Bitte geben Sie eine Bezeichnung für diese Preisgruppe ein. Lassen Sie das Feld leer um die Bezeichnung Standard 'Preis X' zu belassen.", "Preisgruppe umbenennen", My.Settings.PreisBezeichnung3, False)
                My.Settings.PreisBezeichnung3 = EingegebeneBezeichnung.ToString
            Case 4
                EingegebeneBezeichnung = InputboxSelf("Bitte geben Sie eine Bezeichnung für diese Preisgruppe ein. Lassen Sie das Feld leer um die Bezeichnung Standard 'Preis X' zu belassen.", "Preisgruppe umbenennen", My.Settings.PreisBezeichnung4, False)
                My.Settings.PreisBezeichnung4 = EingegebeneBezeichnung.ToString
            Case 5
                EingegebeneBezeichnung = InputboxSelf("Bitte geben Sie eine Bezeichnung für diese Preisgruppe ein. Lassen Sie das Feld leer um die Bezeichnung Standard 'Preis X' zu belassen.", "Preisgruppe umbenennen", My.Settings.PreisBezeichnung5, False)
                My.Settings.PreisBezeichnung5 = EingegebeneBezeichnung.ToString
        End Select

        ' Checks all four groups, not just PGr, so any empty label is replaced by "Preis N" before
        ' saving.
        If My.Settings.PreisBezeichnung2 = "" Then My.Settings.PreisBezeichnung2 = "Preis 2"
        If My.Settings.PreisBezeichnung3 = "" Then My.Settings.PreisBezeichnung3 = "Preis 3"
        If My.Settings.PreisBezeichnung4 = "" Then My.Settings.PreisBezeichnung4 = "Preis 4"
        If My.Settings.PreisBezeichnung5 = "" Then My.Settings.PreisBezeichnung5 = "Preis 5"

        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Fills empty labels with the "Preis N" defaults, saves, and shows each on its label with a
    ''' colon added; the colon is only on the label, not in the setting.
    ''' </summary>
    Sub PreisbezeichnungAnzeigen()
        ' Sicherstellen, dass alle Anredenpreisbezeichnungen vorhandn sind
        If My.Settings.PreisBezeichnung2 = "" Then My.Settings.PreisBezeichnung2 = "Preis 2"
        If My.Settings.PreisBezeichnung3 = "" Then My.Settings.PreisBezeichnung3 = "Preis 3"
        If My.Settings.PreisBezeichnung4 = "" Then My.Settings.PreisBezeichnung4 = "Preis 4"
        If My.Settings.PreisBezeichnung5 = "" Then My.Settings.PreisBezeichnung5 = "Preis 5"

        My.Settings.Save()

        ' Anzeigen der Preisbezeichnung
        lbl_preis2.Text = My.Settings.PreisBezeichnung2 & ":"
        lbl_preis3.Text = My.Settings.PreisBezeichnung3 & ":"
        lbl_preis4.Text = My.Settings.PreisBezeichnung4 & ":"
        lbl_preis5.Text = My.Settings.PreisBezeichnung5 & ":"
    End Sub
    ''' <summary>
    ''' Each price label click renames its group, then redraws all four labels.
    ''' </summary>
    Private Sub lbl_preis2_Click(sender As Object, e As System.EventArgs) Handles lbl_preis2.Click
        PreisBezeichnungEingeben(2)
        PreisbezeichnungAnzeigen()
    End Sub
    Private Sub lbl_preis3_Click(sender As Object, e As System.EventArgs) Handles lbl_preis3.Click
        PreisBezeichnungEingeben(3)
        PreisbezeichnungAnzeigen()
    End Sub
    Private Sub lbl_preis4_Click(sender As Object, e As System.EventArgs) Handles lbl_preis4.Click
        PreisBezeichnungEingeben(4)
        PreisbezeichnungAnzeigen()
    End Sub
    Private Sub lbl_preis5_Click(sender As Object, e As System.EventArgs) Handles lbl_preis5.Click
        PreisBezeichnungEingeben(5)
        PreisbezeichnungAnzeigen()
    End Sub
    Private Sub CheckBox_BelegdruckGlobal_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBox_BelegdruckGlobal.CheckedChanged

    End Sub
    Private Sub ComboBox_Artikelgruppe_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboBox_Artikelgruppe.SelectionChangeCommitted

    End Sub
    Private Sub ComboBox_Speisenfolge_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_Speisenfolge.SelectedIndexChanged

    End Sub
    Private Sub TextBox_suche_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_suche.TextChanged

    End Sub
    ''' <summary>
    ''' Drops the printer list open on click only while nothing is chosen.
    ''' </summary>
    Private Sub ComboBox_Bondrucker1_Click(sender As Object, e As System.EventArgs) Handles ComboBox_Bondrucker1.Click
        ' alle Drucker auflisten
        If ComboBox_Bondrucker1.Text = "" Then
            ComboBox_Bondrucker1.DroppedDown = True
        End If
    End Sub
    ''' <summary>
    ''' The "add printer ..." entry opens frm_drucker modally; after it closes,
    ''' BefuelleComboMitDruckern refills the combo and the three remote displays are appended after
    ''' whatever it added. With Option Compare Text, "Add Printer ..." matches too.
    ''' </summary>
    Private Sub ComboBox_Bondrucker1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_Bondrucker1.SelectedIndexChanged
        ' Drucker hinzufügen
        If ComboBox_Bondrucker1.Text = "add printer ..." Then
            frm_drucker.ShowDialog()

            ' Drucker in Combo eintragen
            BefuelleComboMitDruckern(ComboBox_Bondrucker1)
            ComboBox_Bondrucker1.Items.Add("Ferndisplay 1")
            ComboBox_Bondrucker1.Items.Add("Ferndisplay 2")
            ComboBox_Bondrucker1.Items.Add("Ferndisplay 3")
        End If
    End Sub
    Private Sub ComboBox_Bondrucker2_Click(sender As Object, e As System.EventArgs) Handles ComboBox_Bondrucker2.Click
        ' alle Drucker auflisten
        If ComboBox_Bondrucker2.Text = "" Then
            ComboBox_Bondrucker2.DroppedDown = True
        End If

    End Sub
    ''' <summary>
    ''' Same flow as for ComboBox_Bondrucker1; both handlers append the same three Ferndisplay
    ''' entries.
    ''' </summary>
    Private Sub ComboBox_Bondrucker2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_Bondrucker2.SelectedIndexChanged
        ' Drucker hinzufügen
        If ComboBox_Bondrucker2.Text = "add printer ..." Then
            frm_drucker.ShowDialog()

            ' Drucker in Combo eintragen
            BefuelleComboMitDruckern(ComboBox_Bondrucker2)
            ComboBox_Bondrucker2.Items.Add("Ferndisplay 1")
            ComboBox_Bondrucker2.Items.Add("Ferndisplay 2")
            ComboBox_Bondrucker2.Items.Add("Ferndisplay 3")
        End If
    End Sub
    ''' <summary>
    ''' Same 255 check as for the extra text, but the character is cut from the end of the name, the
    ''' box being typed in.
    ''' </summary>
    Private Sub TextBox_Artikelbezeichnung_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Artikelbezeichnung.KeyUp
        ' Überprüfen ob zuviele Zeichen eingegeben worden sind
        If (TextBox_Artikelbezeichnung.Text & TextBox_ArtikelZusatztext.Text).Length > 255 Then
            MessageboxSelf("Artikelbezeichnung und Artikel Zusatztext dürfen einzeln und zusammengerechnet maximal 255 Zeichen enthalten!", "Zu viele Zeichen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox_Artikelbezeichnung.Text = Strings.Left(TextBox_Artikelbezeichnung.Text, Len(TextBox_Artikelbezeichnung.Text) - 1)
        End If
    End Sub
    Private Sub TextBox_Artikelbezeichnung_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles TextBox_Artikelbezeichnung.Layout
    End Sub
    ''' <summary>
    ''' Special characters are stripped only on leaving the box, not while typing.
    ''' </summary>
    Private Sub TextBox_Artikelbezeichnung_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_Artikelbezeichnung.LostFocus
        ' Verbotene Sonderzeichen entfernen.
        TextBox_Artikelbezeichnung.Text = EntferneSonderzeichen(TextBox_Artikelbezeichnung.Text)
    End Sub
    Private Sub TextBox_Artikelbezeichnung_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_Artikelbezeichnung.TextChanged
    End Sub
    ''' <summary>
    ''' Saves first, then passes the article number shown in the box to UebergabeArtikel and closes
    ''' the form.
    ''' </summary>
    Private Sub btn_Uebernehmen_Click(sender As System.Object, e As System.EventArgs) Handles btn_Uebernehmen.Click
        GeaendertenArtikelSpeichern()

        ' Artikel zum Handling weitergeben
        UebergabeArtikel = TextBox_Artikelnummer.Text

        Close()
    End Sub
    Private Sub PictureBox_Produktfoto_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox_Produktfoto.Click
        btn_bildaendern_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Replaces the product photo with a chosen file, stored as &lt;Artikelnummer&gt;.jpg under
    ''' FlexX_Datenverzeichnis\Produktfotos; article 4711 gets Produktfotos\4711.jpg whatever type
    ''' of file was picked. The current image is disposed first, and a cancelled dialog, which
    ''' leaves FileName empty, shows the placeholder My.Resources.foto.
    ''' </summary>
    Private Sub btn_bildaendern_Click(sender As System.Object, e As System.EventArgs) Handles btn_bildaendern.Click
        Dim OpenFileDialog1 = New OpenFileDialog
        Dim ProduktBildPfad As String
        Dim bm As Bitmap

        ' Picturebox vom Bild befreien
        If Not IsNothing(PictureBox_Produktfoto.Image) Then
            PictureBox_Produktfoto.Image.Dispose()
        End If

        PictureBox_Produktfoto.Image = Nothing

        With OpenFileDialog1
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "JPEG (*.jpg)|*.jpg|Alle Dateien (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Produktbidl auswählen"
            ' The dialog result is not read; an empty FileName below is what marks a cancel.
            .ShowDialog()

            If .FileName = "" Then
                PictureBox_Produktfoto.SizeMode = PictureBoxSizeMode.CenterImage
                PictureBox_Produktfoto.Image = My.Resources.foto
            Else
                ' Produktfotos
                ProduktBildPfad = IO.Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer & ".jpg")

                ' Altes Bild löschen
                Try
                    ' File.Copy here does not overwrite, so the old photo is deleted first;
                    ' File.Delete raises no error when the file is absent. Any failure shows the
                    ' message, restores the placeholder and stops.
                    IO.File.Delete(ProduktBildPfad)

                    ' Bild in Datenverzeichnis kopieren
                    IO.File.Copy(.FileName, ProduktBildPfad)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    PictureBox_Produktfoto.SizeMode = PictureBoxSizeMode.CenterImage
                    PictureBox_Produktfoto.Image = My.Resources.foto
                    Exit Sub
                End Try

                ' Produktbild anzeigen

                PictureBox_Produktfoto.SizeMode = PictureBoxSizeMode.Zoom

                ' Image.FromFile keeps the file locked until disposed, so the photo is drawn into
                ' a new Bitmap of the same size and OriginalBild is disposed; the displayed image
                ' then holds no lock on ProduktBildPfad for the Delete calls here and in
                ' Button4_Click.
                Dim OriginalBild As Image = Image.FromFile(ProduktBildPfad)
                bm = New Bitmap(OriginalBild.Width, OriginalBild.Height)

                ' Produktfoto anzeigen, ohne sie zu verschieben

                Using g = Graphics.FromImage(bm)
                    g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                    g.DrawImage(OriginalBild, 0, 0, OriginalBild.Width, OriginalBild.Height)
                End Using

                ' Picturebox vom Bild befreien
                If Not IsNothing(PictureBox_Produktfoto.Image) Then
                    PictureBox_Produktfoto.Image.Dispose()
                End If

                PictureBox_Produktfoto.Image = bm

                OriginalBild.Dispose()

                ' bild zu groß?
                If PictureBox_Produktfoto.Image.Width > 1000 Or PictureBox_Produktfoto.Image.Height > 1000 Then
                    ' More than 1000 pixels in either direction only shows a warning with the
                    ' size, e.g. 1200*800; the copied photo stays in place.
                    Label_BildZuGross.Visible = True
                    Label_BildZuGross.Text = "Bild ist zu groß!" & vbCrLf & PictureBox_Produktfoto.Image.Width.ToString & "*" & PictureBox_Produktfoto.Image.Height.ToString
                Else
                    Label_BildZuGross.Visible = False
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Removes the product photo: releases the displayed image, calls Warte(0.5), then deletes
    ''' Produktfotos\&lt;Artikelnummer&gt;.jpg of the edited article. The picture box is left empty
    ''' rather than set to the placeholder, and a delete error is only shown.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim ProduktBildPfad As String

        ' Picturebox vom Bild befreien
        If Not IsNothing(PictureBox_Produktfoto.Image) Then
            PictureBox_Produktfoto.Image.Dispose()
        End If

        PictureBox_Produktfoto.Image = Nothing

        Warte(0.5)

        ' Produktfotos
        ProduktBildPfad = IO.Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer & ".jpg")

        ' Altes Bild löschen
        Try
            IO.File.Delete(ProduktBildPfad)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Label_BildZuGross.Visible = False
    End Sub
    ''' <summary>
    ''' Return in a non-empty article number box runs the save button's handler.
    ''' </summary>
    Private Sub TextBox_Artikelnummer_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Artikelnummer.KeyUp
        If e.KeyCode = Keys.Return And TextBox_Artikelnummer.Text.Length > 0 Then
            btn_speichern.PerformClick()
        End If
    End Sub
End Class
