' Rebuilds the whole touch key layout from the article group definitions, after a Yes/No warning
' and a typed confirmation code. Load reads the colour scheme from the settings and sets the label
' text. The button handler deletes the layer files from 4 upward, then builds one layer per
' visible named group starting at layer 4, adding overflow pages linked by jump keys. It then
' writes a menu of jump keys to every category layer, on layer 3 (groups at the bottom) or layer 2
' (groups at the top), and saves the layer list last. All layers are edited through the shared
' Touchtasten buffer: load a layer, overwrite or ReDim the buffer, then save it. Option Compare
' Text makes every string "=" and "<>" here case-insensitive, including the match of article to
' group name.
Option Compare Text

Public Class FRM_FlexXTastenAutomatisch

    ''' <summary>
    ''' Indices 0 to 6; Load fills 1 to 6 from the first six scheme entries, and only 1 to 3 are
    ''' used to colour the three keys of the bottom-mode bar.
    ''' </summary>
    Dim FarbSchema(6) As Color

    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        Me.Close()
    End Sub

    Private Sub btn_automatischbefuellen_Click(sender As Object, e As EventArgs) Handles btn_automatischbefuellen.Click
        ' Answering No ends the handler before anything is logged, deleted or saved.
        Dim rueck As DialogResult = MessageboxSelf("Möchten Sie die FlexX Tasten wirklich automatisch auf Basis der Artikelgruppendefinitionen befüllen lassen?" & vbNewLine & "Damit werden alle Touchebenen und Tasten überschrieben!", "FlexX Tasten löschen und automatisch befüllen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If rueck = DialogResult.No Then Return

        ' Second gate: only the exact code typed here lets the rebuild go on; any other input
        ' exits before the log entry and before any file is deleted.
        Dim rueckText As String = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage FlexX Tasten automatisiert befüllen", "", False)
        If rueckText <> "124578" Then Exit Sub

        ' The change log entry is written before any layer file is touched.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Touchtasten Kasse automatisch befüllt", "", 0)

        NochmalStart = True

        ' Removes the stored files of layers 4 to 200 for the current TouchLayout, so no category
        ' page from an earlier run survives; files of layers 1 to 3 are not deleted here.
        For i = 4 To 200
            If IO.File.Exists(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbene" & i.ToString & ".bfpdat") Then IO.File.Delete(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbene" & i.ToString & ".bfpdat")
        Next

        'kummer halt alle Daten der möglichen FlexX Anzahl von Tasten neu ein - nur zur Sicherheit
        LadeArtikelgruppen()

        'suchen, welche Artikelgruppen Artikeldefinitionen haben, leere Gruppen also nicht berücksichtgen
        ReDim Flexxtastenautomatisch_Artikelgruppen(MaxArtikelGruppenEver)
        ' Counts the groups copied into a gap-free list starting at 1: if only groups 1 and 3
        ' qualify, they land at 1 and 2 and zaehler ends at 2.
        Dim zaehler As Integer = 0

        For i = 1 To MaxArtikelGruppenEver
            ' A group is used only if it is not hidden for touch and has a non-empty name.
            If Artikelgruppen(i).intouchausblenden = False And Artikelgruppen(i).Name <> "" Then
                zaehler = zaehler + 1
                Flexxtastenautomatisch_Artikelgruppen(zaehler).Name = Artikelgruppen(i).Name
                Flexxtastenautomatisch_Artikelgruppen(zaehler).Farbe = Artikelgruppen(i).Farbe
                Flexxtastenautomatisch_Artikelgruppen(zaehler).intouchausblenden = Artikelgruppen(i).intouchausblenden
                Flexxtastenautomatisch_Artikelgruppen(zaehler).Anzahltasten = 0
            End If
        Next

        ' Fills Artikelliste, which the category loop scans up to MaxArtikelAnzahlLoaded.
        LadeArtikelDatenbank(0, "")

        'team - hauptmenue erstellen - kleine Lösung
        LadeTouchscreenEbenen()

        ' Bottom mode: layer 2 becomes a one-row bar of three keys (3 by 1 grid), and the category
        ' menu is written to layer 3 further down.
        If ArtikelgruppenUnten.Checked Then
            'Wenn ARtikelgruppem unten aufgeführt werden - in der Grundebene unten die Navi anzeigen
            'dort also nur eine Taste "Hauptmenue" auslösen
            'ebene 2 wird also zum eigentlichen Hauptmenue mit allen Tasten
            My.Settings.ButtonsX2 = 3
            My.Settings.ButtonsY2 = 1
            My.Settings.Save()
            'Ebene 2 muss jetz leergeräumt und neu befüllt werden 
            'ändern also die Einstellungen für Ebene 2 = das Hauptmenue
            LadeTouchscreenTasten(2)
            ' Changes to Touchebenen stay in memory until SpeichereTouchscreenEbenen near the end
            ' of the handler.
            Touchebenen(2).MaxTastenAnzahl = 1
            Touchebenen(2).Standardbereich = 2
            Touchebenen(2).Name = "Hauptmenue (oben)"

            ' Discards the keys just loaded for layer 2, so the bar starts from empty key records.
            ReDim Touchtasten(MaxTastenProEbene + 1)

            Touchtasten(1).Beschriftung = "Hauptmenü"
            Touchtasten(1).Farbe = FarbSchema(1)
            Touchtasten(1).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse + 8)
            Touchtasten(1).FunktionsArt = 1 'Sprungtaste
            Touchtasten(1).FunktionsUnterArt = "Sprungtaste"
            Touchtasten(1).Visible = True
            Touchtasten(1).ZeigeNurWennManager = False
            Touchtasten(1).ZeigeNurWennSonderberechtigung2 = False
            Touchtasten(1).Zielbereich = 0
            ' Jump targets here are one below the Touchebenen index they point at; Zielebene 2
            ' therefore matches the menu written to layer 3, whose keys use the same offset.
            Touchtasten(1).Zielebene = 2
            Touchtasten(1).WertEnabled = True
            Touchtasten(1).Menge = 0

            Touchtasten(2).Beschriftung = "Abbruch"
            Touchtasten(2).Farbe = FarbSchema(2)
            Touchtasten(2).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse + 8)
            Touchtasten(2).FunktionsArt = 2 'Abbrechen
            Touchtasten(2).FunktionsUnterArt = "Abbrechen"
            Touchtasten(2).Visible = True
            Touchtasten(2).ZeigeNurWennManager = False
            Touchtasten(2).ZeigeNurWennSonderberechtigung2 = False
            Touchtasten(2).Zielbereich = -1
            Touchtasten(2).Zielebene = 0
            Touchtasten(2).WertEnabled = True
            Touchtasten(2).Menge = 0

            Touchtasten(3).Beschriftung = "BAR Rechnung"
            Touchtasten(3).Farbe = FarbSchema(3)
            Touchtasten(3).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse + 8)
            Touchtasten(3).FunktionsArt = 3
            Touchtasten(3).FunktionsUnterArt = "Z003 BAR Rechnung"
            Touchtasten(3).Visible = True
            Touchtasten(3).ZeigeNurWennManager = False
            Touchtasten(3).ZeigeNurWennSonderberechtigung2 = False
            Touchtasten(3).Zielbereich = -1
            Touchtasten(3).Zielebene = 0
            Touchtasten(3).WertEnabled = True
            Touchtasten(3).Menge = 0

            'alle anderen sind leer, also unsichtbar

            For i = 1 To 100
                ' Any key in 1 to 100 without a label is hidden; this index range needs
                ' MaxTastenProEbene to be at least 99.
                If Touchtasten(i).Beschriftung = "" Then Touchtasten(i).Visible = False
            Next

            ' Stores the three-key bar as layer 2.
            SpeichereTouchscreenTasten(2)

        End If

        'Die Tasten für die Kategoriebuttons erstellen!
        'die Kategoriebuttons stehen ab 4

        'finde artikelanzahl je Touchtastenseite 
        Dim MaxTastenSeite As Integer = 10
        Dim kleiner As Integer = My.Settings.ButtonsX0
        Dim groesser As Integer = My.Settings.ButtonsY0
        ' Keys per category page come from the ButtonsX0 by ButtonsY0 grid, so the initial 10 is
        ' always replaced; with 5 by 4 a page holds 20 keys.
        MaxTastenSeite = (kleiner * groesser)

        ' EbeneBuffer always holds the next free layer index; category pages start at 4.
        Dim EbeneBuffer As Integer = 4 'Kategorieebene ab 4
        Dim CatButtonIndex As Integer = 1
        Dim AnzahlMehrEbenen As Integer = 0

        For i = 1 To zaehler
            ' Stops adding groups once the layer index passes 199.
            If EbeneBuffer > 199 Then Exit For
            ' AnzahlMehrEbenen numbers the overflow pages of the current group, for the page names
            ' and the labels of the "more" keys.
            AnzahlMehrEbenen = 0    'Also, pro Artikelgruppe werden die Ebenennummern zurückgesetzt

            If Flexxtastenautomatisch_Artikelgruppen(i).Name <> "" Then
                Touchebenen(EbeneBuffer).Name = Flexxtastenautomatisch_Artikelgruppen(i).Name
                Touchebenen(EbeneBuffer).MaxTastenAnzahl = 0
                Touchebenen(EbeneBuffer).Standardbereich = 0
                Touchebenen(EbeneBuffer).Farbe = Flexxtastenautomatisch_Artikelgruppen(i).Farbe
                ' The buffer is emptied before the group's first page is loaded and filled.
                ReDim Touchtasten(MaxTastenProEbene + 1)
                LadeTouchscreenTasten(EbeneBuffer) 'tasten vor dem befüllen löschen
                CatButtonIndex = 1

                For j = 1 To MaxArtikelAnzahlLoaded
                    ' Every article whose group name matches, ignoring case, gets one key on the
                    ' current page.
                    If Artikelliste(j).Artikelgruppe = Flexxtastenautomatisch_Artikelgruppen(i).Name Then
                        Touchebenen(EbeneBuffer).MaxTastenAnzahl += 1
                        Touchtasten(CatButtonIndex).Beschriftung = Artikelliste(j).Artikelbezeichnung
                        Touchtasten(CatButtonIndex).Artikelnummer = Artikelliste(j).Artikelnummer
                        Touchtasten(CatButtonIndex).FunktionsArt = 0
                        Touchtasten(CatButtonIndex).Menge = 1
                        Touchtasten(CatButtonIndex).Visible = True
                        Touchtasten(CatButtonIndex).WertEnabled = True
                        Touchtasten(CatButtonIndex).Zielbereich = 0
                        Touchtasten(CatButtonIndex).Zielebene = -1
                        Touchtasten(CatButtonIndex).Farbe = Flexxtastenautomatisch_Artikelgruppen(i).Farbe
                        Touchtasten(CatButtonIndex).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse)
                        CatButtonIndex += 1

                        ' With a 20-key page, the 19th article moves the index to 20, so slot 20
                        ' becomes the "more" key: each full page holds 19 articles plus the jump
                        ' to the next page.
                        If CatButtonIndex >= MaxTastenSeite Then
                            'erzeuge MehrEbene Button!
                            AnzahlMehrEbenen += 1
                            Touchtasten(CatButtonIndex).Beschriftung = Flexxtastenautomatisch_Artikelgruppen(i).Name & " " & AnzahlMehrEbenen.ToString & " >>>"
                            Touchtasten(CatButtonIndex).Artikelnummer = ""
                            Touchtasten(CatButtonIndex).FunktionsArt = 1
                            Touchtasten(CatButtonIndex).FunktionsUnterArt = "Sprungtaste"
                            Touchtasten(CatButtonIndex).Visible = True
                            Touchtasten(CatButtonIndex).ZeigeNurWennManager = False
                            Touchtasten(CatButtonIndex).ZeigeNurWennSonderberechtigung2 = False
                            Touchtasten(CatButtonIndex).Zielbereich = 0
                            ' Uses the current index as the target, one below the next page's
                            ' index, matching the jump-key offset used elsewhere.
                            Touchtasten(CatButtonIndex).Zielebene = EbeneBuffer
                            Touchtasten(CatButtonIndex).WertEnabled = True
                            Touchtasten(CatButtonIndex).Menge = 0
                            Touchtasten(CatButtonIndex).Farbe = Color.White
                            Touchtasten(CatButtonIndex).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse)
                            'alle anderen sind leer
                            For k = 1 To 100
                                If Touchtasten(k).Beschriftung = "" Then Touchtasten(k).Visible = False
                            Next

                            ' The full page is saved before the index moves on to the overflow
                            ' page.
                            SpeichereTouchscreenTasten(EbeneBuffer)
                            EbeneBuffer += 1
                            ' Exit For leaves only the article loop; the hiding and saving after
                            ' it still run for this group, and the check at the top of the group
                            ' loop then ends the loop.
                            If EbeneBuffer > 199 Then Exit For
                            'lade folgebene auf die man weiterspringt
                            Touchebenen(EbeneBuffer).Name = Flexxtastenautomatisch_Artikelgruppen(i).Name & " " & AnzahlMehrEbenen.ToString
                            Touchebenen(EbeneBuffer).MaxTastenAnzahl = 0
                            Touchebenen(EbeneBuffer).Standardbereich = 0
                            Touchebenen(EbeneBuffer).Farbe = Flexxtastenautomatisch_Artikelgruppen(i).Farbe
                            LadeTouchscreenTasten(EbeneBuffer) 'tasten vor dem befüllen löschen

                            ' Filling of the new page starts again at its first key.
                            CatButtonIndex = 1
                        End If
                    End If
                Next

                'alle anderen sind leer, also unsichtbar
                For j = 1 To 100
                    ' Hides the unused slots of the group's last, partly filled page.
                    If Touchtasten(j).Beschriftung = "" Then Touchtasten(j).Visible = False
                Next

                ' Saves that last page; the increment leaves EbeneBuffer one past the last layer
                ' used.
                SpeichereTouchscreenTasten(EbeneBuffer)
                EbeneBuffer += 1
            End If
        Next

        ' EbeneBuffer now names the last layer written: three groups with no overflow fill layers
        ' 4, 5 and 6, so it ends at 7 and is set back to 6 here.
        EbeneBuffer -= 1    'verhindert, dass ein 2. onemehr aufaddiert wird!

        If ArtikelgruppenUnten.Checked Then
            'Hauptmenüebene - ebene 3 
            'die unteren Artikelgruppen und darüber mit dem Namen Hauptmenue
            'Tasten zum Befüllen beschaffen
            LadeTouchscreenTasten(2)
            'Ebene 3 ist das neue Hauptmenue für alle Artikelgruppentasten, neu, wo wir dies so hernehmen,
            ' dass wir die "Hauptmenü" Taste auf ELBENE 1 alle Kategorieebenen nngeben dürfen
            Touchebenen(3).MaxTastenAnzahl = EbeneBuffer - 4 'irgenwie ein bisserl aufbessern! 
            ' Layer 3 is written from scratch as the menu in bottom mode; the layer 2 keys loaded
            ' just before are dropped by the ReDim below.
            Touchebenen(3).Standardbereich = 0

            ReDim Touchtasten(MaxTastenProEbene + 1)

            'alle Kategorieebenen hinzufügen!

            For j = 1 To EbeneBuffer - 3
                ' Caps the menu at 99 keys; with EbeneBuffer 6 the loop makes three keys labelled
                ' from layers 4 to 6, with Zielebene 3 to 5.
                If j < 100 Then
                    Touchtasten(j).Beschriftung = Touchebenen(j + 3).Name
                    Touchtasten(j).Farbe = Touchebenen(j + 3).Farbe
                    Touchtasten(j).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse + 2)
                    Touchtasten(j).FunktionsArt = 1 'Sprungtaste
                    Touchtasten(j).FunktionsUnterArt = "Sprungtaste"
                    Touchtasten(j).Visible = True
                    Touchtasten(j).ZeigeNurWennManager = False
                    Touchtasten(j).ZeigeNurWennSonderberechtigung2 = False
                    Touchtasten(j).Zielbereich = 0
                    Touchtasten(j).Zielebene = j + 2
                    Touchtasten(j).WertEnabled = True
                    Touchtasten(j).Menge = 0
                End If
            Next

            ' Saves the category menu as layer 3.
            SpeichereTouchscreenTasten(3)
        Else
            'Hauptebene - ebene 2
            'die oberen Artikelgruppen bei weniger Artikelgruppen oberhalb des einzigen Textfeldes
            'die unteren Artikelgruppen und darüber mit dem Namen Hauptmenue
            'Tasten zum Befüllen beschaffen
            My.Settings.ButtonsX2 = (EbeneBuffer - 1) \ 2
            ' The grid is two rows, with (EbeneBuffer - 1) \ 2 columns: EbeneBuffer 6 gives 2 by 2
            ' for the four menu keys made below, and EbeneBuffer 7 gives 3 by 2 for five keys.
            My.Settings.ButtonsY2 = 2
            My.Settings.Save()
            LadeTouchscreenTasten(3)
            'Hauptebene neu bennennen
            'wir ersetzen das Hauptmenü bei 2 mit unseren Artikelgruppenbuttens und setzen dann mit Textfeld und Hauptmenüebene 1ins untere
            Touchebenen(3).MaxTastenAnzahl = 1
            Touchebenen(3).Standardbereich = 0 'nicht extra beleuchten
            ' Layer 3 becomes the "Start" page, which is the first key of the layer 2 menu.
            Touchebenen(3).Name = "Start"
            ' Only an empty start page (keys 1 and 7 both unlabelled) gets the two text fields and
            ' is saved; otherwise layer 3 keeps its keys here.
            If Touchtasten(1).Beschriftung = "" And Touchtasten(7).Beschriftung = "" Then 'nur wenn leer, ansonsten bleibt es erstmal drin
                Touchtasten(1).Beschriftung = "Start"
                Touchtasten(1).Farbe = Nothing
                Touchtasten(1).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse + 2)
                Touchtasten(1).FunktionsArt = 2 'Textfeld
                Touchtasten(1).FunktionsUnterArt = "Textfeld"
                Touchtasten(1).Visible = True
                Touchtasten(1).ZeigeNurWennManager = False
                Touchtasten(1).ZeigeNurWennSonderberechtigung2 = False
                Touchtasten(1).Zielbereich = -1
                Touchtasten(1).Zielebene = -1
                Touchtasten(1).WertEnabled = True
                Touchtasten(1).Menge = 0
                Touchtasten(7).Beschriftung = "Diese Seite bitte Individuell mit gängigen Artikel befüllen ..."
                Touchtasten(7).Farbe = Nothing
                Touchtasten(7).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse)
                Touchtasten(7).FunktionsArt = 2 'Textfeld
                Touchtasten(7).FunktionsUnterArt = "Textfeld"
                Touchtasten(7).Visible = True
                Touchtasten(7).ZeigeNurWennManager = False
                Touchtasten(7).ZeigeNurWennSonderberechtigung2 = False
                Touchtasten(7).Zielbereich = -1
                Touchtasten(7).Zielebene = -1
                Touchtasten(7).WertEnabled = True
                Touchtasten(7).Menge = 0
                SpeichereTouchscreenTasten(3)
            End If

            'die Kategrieebuttons unterbringen - Tasten zum Befüllen beschaffen
            LadeTouchscreenTasten(2)
            ' The layer 2 keys just loaded are cleared, so the menu holds only the keys written
            ' below.
            ReDim Touchtasten(MaxTastenProEbene + 1)
            Touchebenen(2).MaxTastenAnzahl = EbeneBuffer - 4 'irgenwie ein bisserl aufbessern! 
            Touchebenen(2).Standardbereich = 2

            ' Starts at layer 3, so the first menu key leads to "Start", followed by every
            ' category page: EbeneBuffer 6 gives four keys, for layers 3 to 6.
            For j = 1 To EbeneBuffer - 2
                Touchtasten(j).Beschriftung = Touchebenen(j + 2).Name
                Touchtasten(j).Farbe = Touchebenen(j + 2).Farbe
                Touchtasten(j).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse + 2)
                Touchtasten(j).FunktionsArt = 1 'Sprungtaste
                Touchtasten(j).FunktionsUnterArt = "Sprungtaste"
                Touchtasten(j).Visible = True
                Touchtasten(j).ZeigeNurWennManager = False
                Touchtasten(j).ZeigeNurWennSonderberechtigung2 = False
                Touchtasten(j).Zielbereich = 0
                Touchtasten(j).Zielebene = j + 1
                Touchtasten(j).WertEnabled = True
                Touchtasten(j).Menge = 0
            Next

            SpeichereTouchscreenTasten(2)
        End If

        ' Saves the names, colours, counts and default areas of the layers set in memory during
        ' the whole rebuild.
        SpeichereTouchscreenEbenen()
        SchreibeFunktionenAufEbene28()


        ' Only possible in top mode, where the checkbox is enabled; when unchecked, the start page
        ' on layer 3 is refilled by ErstelleDemoTouchTasten and saved, whatever step 249 kept.
        If CheckBox_EbeneNullBeibehalten.Checked = False And CheckBox_EbeneNullBeibehalten.Enabled Then
            'alles auf Ebene 0 löschen und mit der DemoBarrechnung neu befüllen
            ErstelleDemoTouchTasten(3)
            SpeichereTouchscreenTasten(3)

        End If

        Me.Close()

    End Sub

    Private Sub FRM_FlexXTastenAutomatisch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Farbschema vorgeben!
        Dim ArrayMe() As String = Split(myColorSchemes(My.Settings.StandardFarbSchema), ",")

        ' Each scheme entry loses its first two characters before HEXtoColor; the setting must
        ' therefore give at least six comma-separated entries, each at least two characters long.
        FarbSchema(1) = HEXtoColor(ArrayMe(0).Substring(2))
        FarbSchema(2) = HEXtoColor(ArrayMe(1).Substring(2))
        FarbSchema(3) = HEXtoColor(ArrayMe(2).Substring(2))
        FarbSchema(4) = HEXtoColor(ArrayMe(3).Substring(2))
        FarbSchema(5) = HEXtoColor(ArrayMe(4).Substring(2))
        FarbSchema(6) = HEXtoColor(ArrayMe(5).Substring(2))

        ' Calls the click handler directly so that the label matches the checkbox's starting state
        ' before any click.
        CheckBox_EbeneNullBeibehalten_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Handles both radio buttons; the checkbox is enabled only in top mode, and that enabled state
    ''' also gates the start page reset in the rebuild.
    ''' </summary>
    Private Sub ArtikelgruppenUnten_CheckedChanged(sender As Object, e As EventArgs) Handles Artikelgruppenoben.CheckedChanged, ArtikelgruppenUnten.CheckedChanged
        If Artikelgruppenoben.Checked Then
            CheckBox_EbeneNullBeibehalten.Enabled = True
        Else
            CheckBox_EbeneNullBeibehalten.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_EbeneNullBeibehalten_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_EbeneNullBeibehalten.CheckedChanged

    End Sub

    ''' <summary>
    ''' Shows whether the start page keeps its articles or will be cleared by the rebuild.
    ''' </summary>
    Private Sub CheckBox_EbeneNullBeibehalten_Click(sender As Object, e As EventArgs) Handles CheckBox_EbeneNullBeibehalten.Click
        If CheckBox_EbeneNullBeibehalten.Checked Then
            Label_Mitte.Text = "Startseite" & vbNewLine &
                "Artikel bleiben erhalten"
        Else
            Label_Mitte.Text = "Startseite" & vbNewLine &
                "Tasten werden geleert!"
        End If
    End Sub
End Class
