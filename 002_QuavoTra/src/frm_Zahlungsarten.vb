' Edits the payment types held in the shared Zahlungsarten array, slots 1 to
' MaxZahlungsartenAnzahl, one slot at a time. The list view shows every slot with its hidden
' number. Selecting a row sets ZahlungsartenIndexInBearbeitung, after which
' ZeigeZahlungsartenDatenInFormular copies that slot into the controls. On save,
' HoleDatenVomFormular copies the controls back. Save and delete both close gaps so that no empty
' name sits before a filled one, then call SpeichereZahlungsarten and redraw the list and the
' controls from the array. A separate panel asks for a real printer when slots still say
' "Standard" while frm_buchen is open. Option Compare Text makes every string comparison here
' case-insensitive, so "standard" also matches "Standard".
Option Compare Text

Public Class frm_Zahlungsarten
    ''' <summary>
    ''' Array index of the slot shown in the controls and written back on save or delete. Starting
    ''' at 1 means the form opens on the first slot, and only selecting a list row changes it.
    ''' </summary>
    Private ZahlungsartenIndexInBearbeitung As Integer = 1

    Private Sub btn_schließen_Click(sender As System.Object, e As System.EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    Private Sub frm_Zahlungsarten_HelpButtonClicked(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling keeps WinForms from switching to its question-mark cursor mode. Help is shown
        ' at once for this form's name and the cursor is reset.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    ' Zahlungsarten laden wenn Formular geladen wird.
    Private Sub frm_Zahlungsarten_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Procedure um die Drucker zu befüllen
        BefuelleComboMitDruckern(ComboBox_bondrucker)
        ' The two extra output targets are appended after the installed printers. The same pair is
        ' re-added every time a printer combo is refilled further down.
        ComboBox_bondrucker.Items.Add("FlexX PDF Ansicht")
        ComboBox_bondrucker.Items.Add("Email-Versand")

        'nochmal Zahlungsarten laden
        LadeZahlungsarten()

        ' Full editor size. The standard-printer check below may shrink the form to the panel
        ' instead.
        Me.Width = 984
        Me.Height = 734
        Panel_Standarddrucker.Visible = False


        'Wenn Zahlungsart nicht defininiert ist suchen bis man was definiertes findet
        'dann dort anspringen dann muss man nicht rollen.
        Dim LeereZeileGefunden As Boolean
' Gap closing: each pass finds the first empty name followed by a filled one and gives it the
' placeholder, then starts over. Example: names "Bar", "", "", "EC" first fill slot 3 (empty
' before "EC"), then on the next pass slot 2 (empty before the placeholder), and the third pass
' finds nothing.
NomalEineSchleife:
        LeereZeileGefunden = False
        ' Stops one short of the maximum because each step also reads slot i + 1.
        For i As Integer = 1 To MaxZahlungsartenAnzahl - 1
            If Zahlungsarten(i).Bezeichnung = "" And Zahlungsarten(i + 1).Bezeichnung <> "" Then
                Zahlungsarten(i).Bezeichnung = "- darf nicht leer sein -"
                LeereZeileGefunden = True
                Exit For
            End If
        Next
        ' Each pass names exactly one slot, so the restarts end once no empty slot precedes a
        ' filled one.
        If LeereZeileGefunden Then GoTo NomalEineSchleife


        'drucken sind eingestellt
        For i As Integer = 1 To MaxZahlungsartenAnzahl
            ' The first slot still set to "Standard" while frm_buchen is visible switches the form
            ' to the printer prompt. The panel moves to the top-left corner and the form takes its
            ' size, so only the prompt shows until a printer is chosen or Button1 leaves it.
            If Zahlungsarten(i).Drucker = "Standard" And frm_buchen.Visible = True Then
                Panel_Standarddrucker.Left = 0
                Panel_Standarddrucker.Top = 0
                Me.Width = Panel_Standarddrucker.Width
                Me.Height = Panel_Standarddrucker.Height
                BefuelleComboMitDruckern(ComboBox_Standarddrucker)

                ComboBox_Standarddrucker.Items.Add("FlexX PDF Ansicht")
                ComboBox_Standarddrucker.Items.Add("Email-Versand")
                Panel_Standarddrucker.Visible = True
                Exit For
            End If
        Next

        'zeigen zahlungsarten in der Liste
        ZeigeZahlunsartenInListView()
        ' ZahlungsartenIndexInBearbeitung is still 1 here, so the controls open on slot 1.
        ZeigeZahlungsartenDatenInFormular()

        'lade Formulare in die Combo
        BefuelleComboMitFormularen(ComboBox_Formular)

        'ein Formular muss immer da sein
        ComboBox_Formular.Items.Add("Formular- und Druckerauswahl zeigen")

        Me.ToolTip1.SetToolTip(Me.lbl_Zahlungsinfotext, "Steht unten nach dem Wort 'Summe' und vor dem Währungskürzel bei der Ensumme. Soll da stehen 'Summe per EC-Karte EUR 12,11' dann einfach 'per EC-Karte' hier eingeben.")
        Me.ToolTip1.SetToolTip(Me.lbl_Rechnungsprefix, "Steht oben vor der Rechnungsnummer. Im Normalfall steht hier 'Rechnung'.")
        Me.ToolTip1.SetToolTip(Me.lbl_bezeichnung, "Der Name der Zahlungsart. Wird in der Buchungsmaske auf dem Zahlungs-Button angezeigt.")
        Me.ToolTip1.SetToolTip(Me.CheckBox_Infoprint, "Aktiviert = nur Infoausdruck aber keine Buchung. Deaktiviert = wird verbucht.")
    End Sub


    ' Zahlungsarten in Liste zeigen
    Public Sub ZeigeZahlunsartenInListView()
        ' Clear removes the columns as well as the items, so the four columns are rebuilt on every
        ' refresh. The ID column has width 0 and stays hidden, yet its text is what the selection
        ' handler turns back into an array index.
        With ListView_Zahlungsarten
            .Clear()
            .Columns.Add("ID", 0, HorizontalAlignment.Center)
            .Columns.Add("Zahlungsart", 330, HorizontalAlignment.Left)
            .Columns.Add("Drucker", 290, HorizontalAlignment.Left)
            .Columns.Add("Formular", 300, HorizontalAlignment.Left)
        End With

        ' Liste leeeren und nochmal losmachen
        ListView_Zahlungsarten.Items.Clear()

        'Einträge mit Nummer einfügen
        For i As Integer = 1 To MaxZahlungsartenAnzahl
            ' Every slot gets a row, empty ones included, so a free slot can be selected and
            ' filled in. The row text is the slot's Nummer, not the loop counter.
            With ListView_Zahlungsarten.Items.Add(Zahlungsarten(i).Nummer.ToString)
                ' Without this the item's own style would be drawn and the per-subitem BackColor
                ' below would have no effect.
                .UseItemStyleForSubItems = False
                If Zahlungsarten(i).Bezeichnung <> "" Then
                    .SubItems.Add(Zahlungsarten(i).Bezeichnung)
                    .SubItems.Add(Zahlungsarten(i).Drucker)
                    .SubItems.Add(Zahlungsarten(i).Formular)

                    ' Info-print and delivery-note types are coloured green in the name column,
                    ' which sets them apart from booking payment types.
                    If Zahlungsarten(i).Infoprint = True Or Zahlungsarten(i).IstLieferschein = True Then
                        .SubItems(1).BackColor = Color.GreenYellow
                    Else
                        .SubItems(1).BackColor = Color.White
                    End If
                Else
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                End If
            End With
        Next
    End Sub

    ' Alle Zahlungsarten löschen
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btn_standard.Click
        Dim Msg As MsgBoxResult
        ' Two confirmations are required, and answering No at either one leaves the file and the
        ' array untouched.
        Msg = MessageboxSelf("Möchten Sie wirklich alle Zahlungsarten unwiderruflich löschen und die Standard-Zahlungsarten wiederherstellen?", "Alle Zahlungsarten löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Stop)
        If Msg = MsgBoxResult.No Then
            Exit Sub
        End If

        Msg = MessageboxSelf("Sind Sie sicher?" & vbNewLine & vbNewLine & "Sie müssen dann alle mit den Zahlungsarten verknüpften Touchtasten neu zuordnen!", "Wirklich löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If Msg = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Löschen Zahlungsarten
        System.IO.File.Delete(FlexX_Datenverzeichnis & "Zahlungsarten.bfpdat")
        ' ReDim without Preserve discards every slot and leaves 202 default slots, indices 0 to
        ' 201. LadeZahlungsarten then runs with the data file already deleted, and only the list
        ' is redrawn afterwards.
        ReDim Zahlungsarten(201)
        LadeZahlungsarten()


        'und wieder anzeigen
        ZeigeZahlunsartenInListView()
    End Sub

    ' Aktuelle Zeile ist geändert worden.
    Private Sub ListView_Zahlungsarten_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListView_Zahlungsarten.SelectedIndexChanged
        ' The event can fire with no item selected, for example while the selection moves from one
        ' row to another; the guard ignores that call.
        If ListView_Zahlungsarten.SelectedItems.Count > 0 Then
            ' The hidden ID text is the slot's Nummer and is used directly as the array index, so
            ' Nummer and slot position must agree for the right slot to be edited.
            ZahlungsartenIndexInBearbeitung = CInt(ListView_Zahlungsarten.SelectedItems(0).Text)
            ZeigeZahlungsartenDatenInFormular()
        End If
    End Sub

    ' Zeige Zahlungsdaten im Formular
    Public Sub ZeigeZahlungsartenDatenInFormular()
        ' Only reads from the array. Nothing is written back until save or delete.
        CheckBox_ZeigeTischSplitt.Checked = Zahlungsarten(ZahlungsartenIndexInBearbeitung).ZeigeInSplittFunktion
        CheckBox_OffenePosten.Checked = Zahlungsarten(ZahlungsartenIndexInBearbeitung).OffenePosten
        CheckBox_IstLieferschein.Checked = Zahlungsarten(ZahlungsartenIndexInBearbeitung).IstLieferschein
        TextBox_Bezeichnung.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Bezeichnung
        ComboBox_bondrucker.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Drucker
        ComboBox_Formular.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Formular
        TextBox_Exemplare.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Exemplare.ToString
        TextBox_BeschriftungAmBon.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).BeschriftungAmBon
        TextBox_Prefix.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Prefix
        ' Berechtigung must be a valid index into ComboBox_Berechtigung's items, otherwise setting
        ' SelectedIndex throws.
        ComboBox_Berechtigung.SelectedIndex = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Berechtigung
        If Zahlungsarten(ZahlungsartenIndexInBearbeitung).Unbar = True Then
            RadioButton_bar.Checked = False
            RadioButton_unbar.Checked = True
        Else
            RadioButton_bar.Checked = True
            RadioButton_unbar.Checked = False
        End If

        ' A non-zero deduction ticks the checkbox and enables the percent box. Zero leaves both
        ' off, so 0 is the value that means no deduction.
        TextBox_Prozente.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Prozentabzug.ToString
        If Zahlungsarten(ZahlungsartenIndexInBearbeitung).Prozentabzug <> 0 Then
            CheckBox_Prozentabzug.Checked = True
            TextBox_Prozente.Enabled = True
        Else
            TextBox_Prozente.Enabled = False
            TextBox_Prozente.Enabled = False
            CheckBox_Prozentabzug.Checked = False
        End If

        If Zahlungsarten(ZahlungsartenIndexInBearbeitung).VariableProzente = True Then
            CheckBox_variableProzente.Checked = True
        Else
            CheckBox_variableProzente.Checked = False
        End If

        CheckBox_ausserhaus.Checked = Zahlungsarten(ZahlungsartenIndexInBearbeitung).AusserHaus
        CheckBox_gegebenrueckgeld.Checked = Zahlungsarten(ZahlungsartenIndexInBearbeitung).GegebenRueckgeld
        CheckBox_Kassenlade.Checked = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Kassenlade
        ComboBox_Zahlungsterminal.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Zahlungsterminal
        CheckBox_aufZimmer.Checked = Zahlungsarten(ZahlungsartenIndexInBearbeitung).AufZimmer
        CheckBox_Infoprint.Checked = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Infoprint


        'Löschen und Bearbeiten sind aktiviert
        btn_loeschen.Enabled = True
        TextBox_Bezeichnung.Enabled = True
        CheckBox_Infoprint.Enabled = True
        CheckBox_Prozentabzug.Enabled = True
        CheckBox_variableProzente.Enabled = True
        CheckBox_ausserhaus.Enabled = True
        CheckBox_gegebenrueckgeld.Enabled = True
        ComboBox_Zahlungsterminal.Enabled = True
        RadioButton_bar.Enabled = True
        RadioButton_unbar.Enabled = True
        CheckBox_aufZimmer.Enabled = True
        lbl_prozente.Enabled = True

        'Falls eine Anbindung bzw. ein Drucker nicht definiert ist - Feld aufrot setzen
        ComboBox_bondrucker.BackColor = Color.White
        ' All three colours are reset first so that warnings from the previously shown slot do not
        ' carry over.
        ComboBox_Formular.BackColor = Color.White
        CheckBox_Infoprint.BackColor = Color.White
        ' Red marks a slot whose printer is still the placeholder "Standard" and not an actual
        ' printer.
        If ComboBox_bondrucker.Text = "Standard" Then
            ComboBox_bondrucker.BackColor = Color.Red
        End If
        ' Example: Infoprint on with printer "" and form "Bon" turns the printer combo and the
        ' checkbox red but leaves the form combo white.
        If CheckBox_Infoprint.Checked = True And (ComboBox_bondrucker.Text = "" Or ComboBox_Formular.Text = "") Then
            If ComboBox_bondrucker.Text = "" Then ComboBox_bondrucker.BackColor = Color.Red
            If ComboBox_Formular.Text = "" Then ComboBox_Formular.BackColor = Color.Red
            CheckBox_Infoprint.BackColor = Color.Red
        End If
        ' A printer without a form is flagged as well, whether or not Infoprint is set.
        If ComboBox_bondrucker.Text <> "" And ComboBox_Formular.Text = "" Then
            ComboBox_Formular.BackColor = Color.Red
        End If
    End Sub

    ' Umschalten wenn Bearbeitung von Infobeleg auf Rechnung oder umgekehrt
    Private Sub CheckBox_Infoprint_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Infoprint.CheckedChanged, CheckBox_IstLieferschein.CheckedChanged
        ' Info print and delivery note exclude each other. Example: Infoprint is on and the user
        ' ticks IstLieferschein, giving a count of 2. Both boxes are cleared and then the sender
        ' is ticked again. Each of those Checked changes re-enters this handler, but those nested
        ' calls see a count of at most 1 and only adjust visibility; the outer call sets the final
        ' state.
        Dim CheckBox_count As Integer = 0
        If CheckBox_Infoprint.Checked = True Then CheckBox_count += 1
        If CheckBox_IstLieferschein.Checked = True Then CheckBox_count += 1

        ' beide Checkboxen authorisiert
        If CheckBox_count > 1 Then
            ' Beide checkboxen zurückstellen
            CheckBox_Infoprint.Checked = False
            CheckBox_IstLieferschein.Checked = False

            ' aktuell gecklickte checkbox auf checked = True setzen
            CType(sender, CheckBox).Checked = True
        End If

        ' falls keine drauf ist alle eigenshaften die nicht infoprint betreffen anzeigen
        If CheckBox_Infoprint.Checked = False And CheckBox_IstLieferschein.Checked = False Then
            ' With neither box ticked the slot is a booking payment type, so the terminal,
            ' open-items, cash-drawer and NoInfoPrint controls are shown; otherwise they are
            ' hidden.
            Panel_NoInfoPrint.Visible = True
            ComboBox_Zahlungsterminal.Visible = True
            Label_Zahlungsterminal.Visible = True
            CheckBox_OffenePosten.Visible = True
            CheckBox_Kassenlade.Visible = True
        Else
            Panel_NoInfoPrint.Visible = False
            ComboBox_Zahlungsterminal.Visible = False
            Label_Zahlungsterminal.Visible = False
            CheckBox_OffenePosten.Visible = False
            CheckBox_Kassenlade.Visible = False
        End If
    End Sub

    Private Sub CheckBox_variableProzente_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_variableProzente.CheckedChanged
        ' Variable percent and a fixed deduction exclude each other. Clearing
        ' CheckBox_Prozentabzug here raises its handler, which keeps the percent box disabled.
        If CheckBox_variableProzente.Checked = True Then
            TextBox_Prozente.Text = "0"
            TextBox_Prozente.Enabled = False
            lbl_prozente.Enabled = False
            CheckBox_Prozentabzug.Checked = False
        Else
            ' Unchecking restores the stored deduction, not the text typed earlier, because the
            ' box was set to 0 when checked.
            TextBox_Prozente.Text = Zahlungsarten(ZahlungsartenIndexInBearbeitung).Prozentabzug.ToString
        End If
    End Sub

    Private Sub CheckBox_Prozentabzug_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Prozentabzug.CheckedChanged
        ' Checking this clears variable percent; if that box was on, its handler refills the
        ' percent box with the stored deduction.
        If CheckBox_Prozentabzug.Checked = True Then
            TextBox_Prozente.Enabled = True
            lbl_prozente.Enabled = True
            CheckBox_variableProzente.Checked = False
        Else
            TextBox_Prozente.Enabled = False
            lbl_prozente.Enabled = False
        End If
    End Sub

    'Änderungen speichern
    Private Sub btn_speichern_Click(sender As System.Object, e As System.EventArgs) Handles btn_speichern.Click
        ' The order matters. The controls are cleaned and copied into the array first. The gaps
        ' are then closed on the updated array, and only after that is the array saved and the
        ' list and controls redrawn from it. As a result, normalized values such as a copy count
        ' raised to 1 or an added "*" show up in the form.
        EntferneSonderzeichenAusform(Me)
        HoleDatenVomFormular()
        ' Logged after HoleDatenVomFormular, so the name includes any "*" it appended.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Zahlart geändert: " & TextBox_Bezeichnung.Text, "", 0)
NomalEineSchleife:
        Dim LeereZeileGefunden As Boolean = False
        ' Same gap closing as at load. A name cleared by the user before saving becomes the
        ' placeholder if a later slot is still filled.
        For i As Integer = 1 To MaxZahlungsartenAnzahl - 1
            If Zahlungsarten(i).Bezeichnung = "" And Zahlungsarten(i + 1).Bezeichnung <> "" Then
                Zahlungsarten(i).Bezeichnung = "- darf nicht leer sein -"
                LeereZeileGefunden = True
                Exit For
            End If
        Next
        If LeereZeileGefunden Then GoTo NomalEineSchleife
        SpeichereZahlungsarten()
        ZeigeZahlunsartenInListView()
        ZeigeZahlungsartenDatenInFormular()
        BefuelleComboMitFormularen(ComboBox_Formular)
    End Sub

    'Daten aus dem Formular holen
    Public Sub HoleDatenVomFormular()

        ' A trailing "*" marks open-items types in the name. Checked with "Rechnung" gives
        ' "Rechnung*"; unchecked with "Rechnung*" gives "Rechnung". Replace removes every "*" in
        ' the name, not just the last one.
        If CheckBox_OffenePosten.Checked = True Then
            If Microsoft.VisualBasic.Strings.Right(TextBox_Bezeichnung.Text, 1) <> "*" Then
                TextBox_Bezeichnung.Text += "*"
            End If
        Else
            If Microsoft.VisualBasic.Strings.Right(TextBox_Bezeichnung.Text, 1) = "*" Then
                TextBox_Bezeichnung.Text = TextBox_Bezeichnung.Text.Replace("*", "")
            End If
        End If


        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Bezeichnung = TextBox_Bezeichnung.Text
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Drucker = ComboBox_bondrucker.Text
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Formular = ComboBox_Formular.Text

        ' Non-numeric text falls back to 1 and values below 1 are raised to 1, so Exemplare is
        ' always at least 1. CInt rounds a fractional entry to a whole number.
        If IsNumeric(TextBox_Exemplare.Text) = False Then TextBox_Exemplare.Text = "1"
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Exemplare = CInt(TextBox_Exemplare.Text)
        If Zahlungsarten(ZahlungsartenIndexInBearbeitung).Exemplare < 1 Then Zahlungsarten(ZahlungsartenIndexInBearbeitung).Exemplare = 1

        Zahlungsarten(ZahlungsartenIndexInBearbeitung).BeschriftungAmBon = TextBox_BeschriftungAmBon.Text
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Prefix = TextBox_Prefix.Text
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Berechtigung = ComboBox_Berechtigung.SelectedIndex
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Unbar = RadioButton_unbar.Checked

        ' Non-numeric text is stored as 0, which the display treats as no deduction.
        If IsNumeric(TextBox_Prozente.Text) = False Then TextBox_Prozente.Text = "0"
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Prozentabzug = CDbl(TextBox_Prozente.Text)

        Zahlungsarten(ZahlungsartenIndexInBearbeitung).VariableProzente = CheckBox_variableProzente.Checked
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).AusserHaus = CheckBox_ausserhaus.Checked
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).GegebenRueckgeld = CheckBox_gegebenrueckgeld.Checked
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Kassenlade = CheckBox_Kassenlade.Checked
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Zahlungsterminal = ComboBox_Zahlungsterminal.Text
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Infoprint = CheckBox_Infoprint.Checked
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).AufZimmer = CheckBox_aufZimmer.Checked
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).ZeigeInSplittFunktion = CheckBox_ZeigeTischSplitt.Checked
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).OffenePosten = CheckBox_OffenePosten.Checked
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).IstLieferschein = CheckBox_IstLieferschein.Checked
    End Sub

    'Zahlungsart löschen
    Private Sub btn_loeschen_Click(sender As System.Object, e As System.EventArgs) Handles btn_loeschen.Click
        ' The log uses the name currently in the textbox, which is the shown slot's name unless it
        ' was edited without saving.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Zahlart gelöscht: " & TextBox_Bezeichnung.Text, "", 0)
        ' Resets the listed fields to empty defaults. The slot stays in the array and keeps its
        ' number and row.
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Bezeichnung = ""
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Drucker = ""
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Formular = ""
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Exemplare = 1
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).BeschriftungAmBon = ""
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Prefix = ""
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Berechtigung = 0
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Unbar = False
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Prozentabzug = 0
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).VariableProzente = False
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).AusserHaus = False
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).GegebenRueckgeld = False
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Kassenlade = False
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Zahlungsterminal = ""
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).Infoprint = False
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).ZeigeInSplittFunktion = False
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).OffenePosten = False
        Zahlungsarten(ZahlungsartenIndexInBearbeitung).IstLieferschein = False
' If a later slot is still filled, the gap loop immediately renames the cleared slot to the
' placeholder, so only a last filled slot really ends up empty. Example: deleting slot 2 of "Bar",
' "EC", "Karte" leaves slot 2 named "- darf nicht leer sein -".
NomalEineSchleife:
        Dim LeereZeileGefunden As Boolean = False
        For i As Integer = 1 To MaxZahlungsartenAnzahl - 1
            If Zahlungsarten(i).Bezeichnung = "" And Zahlungsarten(i + 1).Bezeichnung <> "" Then
                Zahlungsarten(i).Bezeichnung = "- darf nicht leer sein -"
                LeereZeileGefunden = True
                Exit For
            End If
        Next
        If LeereZeileGefunden Then GoTo NomalEineSchleife
        SpeichereZahlungsarten()
        ZeigeZahlunsartenInListView()
        ZeigeZahlungsartenDatenInFormular()
    End Sub

    Private Sub ComboBox_bondrucker_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_bondrucker.SelectedIndexChanged
        ' Choosing the item "add printer ..." opens the printer dialog, then refills the list with
        ' the installed printers plus the two extra targets.
        If ComboBox_bondrucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_bondrucker)
            ComboBox_bondrucker.Items.Add("FlexX PDF Ansicht")
            ComboBox_bondrucker.Items.Add("Email-Versand")
        End If
    End Sub

    Private Sub btn_DruckerVerwenden_Click(sender As System.Object, e As System.EventArgs) Handles btn_DruckerVerwenden.Click
        ' An empty choice does nothing. This also blocks use right after
        ' ComboBox_Standarddrucker's handler has cleared the text.
        If ComboBox_Standarddrucker.Text = "" Then Exit Sub
        Panel_Standarddrucker.Visible = False
        StandardDrucker = ComboBox_Standarddrucker.Text
        ' The slots are reloaded through LadeZahlungsarten first. Every slot whose printer is
        ' "Standard" then receives the chosen printer, and the array is saved.
        LadeZahlungsarten()
        For i As Integer = 1 To MaxZahlungsartenAnzahl
            If Zahlungsarten(i).Drucker = "Standard" Then
                Zahlungsarten(i).Drucker = StandardDrucker
            End If
        Next
        SpeichereZahlungsarten()
        ZeigeZahlunsartenInListView()

        ' When frm_buchen is open the form closes after the choice; otherwise it returns to full
        ' editor size.
        If frm_buchen.Visible = True Then
            Me.Close()
        Else
            Me.Width = 984
            Me.Height = 734
        End If
    End Sub

    Private Sub ComboBox_Standarddrucker_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_Standarddrucker.SelectedIndexChanged
        ' After the printer dialog both printer combos are refilled. The text is cleared so that a
        ' printer must be picked again before btn_DruckerVerwenden acts.
        If ComboBox_Standarddrucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_bondrucker)
            ComboBox_bondrucker.Items.Add("FlexX PDF Ansicht")
            ComboBox_bondrucker.Items.Add("Email-Versand")
            BefuelleComboMitDruckern(ComboBox_Standarddrucker)
            ComboBox_Standarddrucker.Items.Add("FlexX PDF Ansicht")
            ComboBox_Standarddrucker.Items.Add("Email-Versand")
            ComboBox_Standarddrucker.Text = ""
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Leaves the prompt without choosing a printer. The form closes when frm_buchen is
        ' visible; otherwise the panel is hidden and the form is enlarged again.
        If frm_buchen.Visible = True Then
            Me.Close()
        Else
            Panel_Standarddrucker.Visible = False
            Me.Width = 991
            Me.Height = 734
        End If
    End Sub

    Private Sub TextBox_Datenbankwert_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub btn_zvtkonfig_Click(sender As Object, e As EventArgs) Handles btn_zvtkonfig.Click
        ' With the text "QUIC Konfig" the button does nothing, and any other text opens frm_ZVT
        ' modally. The terminal combo's handler sets the text to " ZVT Konfiguration".
        Select Case btn_zvtkonfig.Text
            Case "QUIC Konfig"
                Exit Sub
            Case Else
                frm_ZVT.ShowDialog()

        End Select

    End Sub

    Private Sub btn_all_Click(sender As Object, e As EventArgs) Handles btn_all.Click
        For i As Integer = 1 To MaxZahlungsartenAnzahl
            ' Applies the printer in the combo to every slot, empty ones included, and saves at
            ' once. The other controls are not read, so other unsaved edits in the form are not
            ' stored.
            Zahlungsarten(i).Drucker = ComboBox_bondrucker.Text
        Next
        SpeichereZahlungsarten()
        ZeigeZahlunsartenInListView()
    End Sub

    Private Sub ComboBox_Zahlungsterminal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Zahlungsterminal.SelectedIndexChanged

    End Sub

    Private Sub ComboBox_Zahlungsterminal_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox_Zahlungsterminal.SelectedValueChanged

    End Sub

    Private Sub ComboBox_Zahlungsterminal_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_Zahlungsterminal.TextChanged
        ' unterschiedliche Buttontexte
        Select Case ComboBox_Zahlungsterminal.Text
            ' The three terminal types share the configuration button, and any other text hides
            ' it. This runs on TextChanged, so it also reacts when
            ' ZeigeZahlungsartenDatenInFormular sets the terminal.
            Case "ZVT-Protokoll", "CCV", "HOBEX"
                btn_zvtkonfig.Visible = True
                btn_zvtkonfig.Text = " ZVT Konfiguration"
                Exit Sub

            Case Else
                btn_zvtkonfig.Visible = False

        End Select

    End Sub

    'Zahlungsartenliste ausdrucken
    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        ' Prints what the list view holds, which is the state after the last save or refresh, not
        ' unsaved form edits.
        DruckeListeA4Universal(ListView_Zahlungsarten, "Zahlungsartenkonfiguration", "", 0.039, 9)
    End Sub

    'Zahlungsartenliste als CSV speichern
    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        Dim saveFileDialog1 As New SaveFileDialog()

        saveFileDialog1.Filter = "CSV files (*.CSV)|*.csv"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        ' Nothing is written if the dialog is cancelled. The file is opened with its associated
        ' program only when ExportListViewToCSV reports success.
        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If ExportListViewToCSV(saveFileDialog1.FileName, ListView_Zahlungsarten) = True Then
                ' Wenn alles geklappt hat, CSV anzeigen
                Process.Start(saveFileDialog1.FileName)
            End If
        End If
    End Sub

    Private Sub CheckBox_OffenePosten_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_OffenePosten.CheckedChanged
    End Sub


    ''' <summary>
    ''' Handles Click, not CheckedChanged, so the name changes when the user clicks but not when
    ''' ZeigeZahlungsartenDatenInFormular sets Checked. HoleDatenVomFormular applies the same "*"
    ''' rule again on save.
    ''' </summary>
    Private Sub CheckBox_OffenePosten_Click(sender As Object, e As EventArgs) Handles CheckBox_OffenePosten.Click
        If CheckBox_OffenePosten.Checked = True Then
            If Microsoft.VisualBasic.Strings.Right(TextBox_Bezeichnung.Text, 1) <> "*" Then
                TextBox_Bezeichnung.Text += "*"
            End If
        Else
            If Microsoft.VisualBasic.Strings.Right(TextBox_Bezeichnung.Text, 1) = "*" Then
                TextBox_Bezeichnung.Text = TextBox_Bezeichnung.Text.Replace("*", "")
            End If
        End If

    End Sub
End Class
