' Writes the setup form's controls into My.Settings, mostly one setting per control event, and
' manages the choice and preview of the main background image and of the locked-register image.
' ZeigeHintergrundBilder is the shared refresh: every handler that changes
' My.Settings.Hintergrundbild calls it afterwards, and it maps the stored value onto the radio
' buttons, the file controls and the previews. The menu buttons lay their panel over the current
' bounds of Panel_Grundeinstellungen_System, so that panel's placement decides where the others
' appear. Some handlers call My.Settings.Save at once. The rest are persisted by the Save in the
' FormClosing handler, which also copies the tax, currency and SMS fields and then logs, reloads
' articles and checks tax rates. Option Compare Text makes string comparisons here, including
' Select Case, ignore case.
Option Compare Text
Imports System.IO
Partial Public Class frm_SystemSetup
    Inherits Form


    ''' <summary>
    ''' Picks a custom background file, stores its path in the setting and the text box, tries to
    ''' load it into HintergrundBildImSpeicher, and then refreshes the previews.
    ''' </summary>
    Private Sub btn_Hintergrundbildaendern_Click(sender As Object, e As EventArgs) Handles btn_Hintergrundbildaendern.Click
        Dim imgOpenFileDialog As New OpenFileDialog 'in Beispiel bild1 = openfiledialog.ShowDialog
        With imgOpenFileDialog
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "JPEG (*.jpg)|*.jpg|GIF (*.gif)|*gif|Windows Bitmap (*.bmp)|*.bmp|Alle Dateien (*.*)|*.*"
            ' FilterIndex is one-based, so 1 preselects the JPEG entry.
            .FilterIndex = 1
            .Title = "Hintergrundbild auswählen"
            ' The dialog result is not read; on a fresh dialog a cancel leaves FileName empty, and
            ' the next check leaves the sub without touching any setting.
            .ShowDialog()
            If .FileName = "" Then Exit Sub
            TextBox_Hintergrundbild.Text = .FileName
            My.Settings.Hintergrundbild = TextBox_Hintergrundbild.Text
            ' Image.FromFile throws for a missing or undecodable file; the exception is logged and
            ' HintergrundBildImSpeicher keeps its previous image, while the setting already holds
            ' the new path.
            Try
                If My.Settings.Hintergrundbild <> "" Then
                    HintergrundBildImSpeicher = Image.FromFile(My.Settings.Hintergrundbild)
                Else
                    HintergrundBildImSpeicher = My.Resources.BFP_Background1
                End If
            Catch ex As Exception
                ErrorLog(My.Settings.Hintergrundbild & " kann nicht geladen werden", False)
            End Try
            ' The setting now holds a path rather than a keyword, so the refresh takes its Case
            ' Else branch and previews the chosen file.
            ZeigeHintergrundBilder()
        End With
    End Sub

    ''' <summary>
    ''' Stores whatever was typed without checking it or refreshing the preview; the next
    ''' ZeigeHintergrundBilder call treats any non-keyword text as a file path and loads it only if
    ''' the file exists.
    ''' </summary>
    Private Sub TextBox_Hintergrundbild_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Hintergrundbild.LostFocus
        My.Settings.Hintergrundbild = TextBox_Hintergrundbild.Text
    End Sub

    ''' <summary>
    ''' Writes without Save, like most check box handlers here; the value reaches disk through the
    ''' Save in the FormClosing handler.
    ''' </summary>
    Private Sub CheckBox_ArtikelKumuliert_Click(sender As Object, e As EventArgs) Handles CheckBox_ArtikelKumuliert.Click
        My.Settings.ArtikelKumuliertSenden = CheckBox_ArtikelKumuliert.Checked
    End Sub

    Private Sub ComboBox_FlexXTastenEbene_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_FlexXTastenEbene.LostFocus
        ' Only text that IsNumeric accepts is stored; otherwise the setting keeps its old value
        ' while the combo box still shows the rejected text.
        If IsNumeric(ComboBox_FlexXTastenEbene.Text) = True Then
            My.Settings.Ebene28 = ComboBox_FlexXTastenEbene.Text
        End If
    End Sub

    ''' <summary>
    ''' Same dialog flow as for the background, but the chosen path is only stored; loading and
    ''' previewing happen in ZeigeHintergrundBilder, which falls back to the built-in resource if
    ''' the file cannot be read.
    ''' </summary>
    Private Sub btn_GesperrtbildAendern_Click(sender As Object, e As EventArgs) Handles btn_GesperrtbildAendern.Click
        Dim imgOpenFileDialog As New OpenFileDialog 'in Beispiel bild1 = openfiledialog.ShowDialog
        With imgOpenFileDialog
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "JPEG (*.jpg)|*.jpg|GIF (*.gif)|*gif|Windows Bitmap (*.bmp)|*.bmp|Alle Dateien (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Hintergrundbild auswählen"
            .ShowDialog()
            If .FileName = "" Then Exit Sub
            TextBox_KassegesperrtBild.Text = .FileName
            My.Settings.KasseGesperrtBild = TextBox_KassegesperrtBild.Text
            ZeigeHintergrundBilder()
        End With
    End Sub

    Private Sub CheckBox_NachInfodruckAussteigen_Click(sender As Object, e As EventArgs) Handles CheckBox_NachInfodruckAussteigen.Click
        My.Settings.NachInfodruckAussteigen = CheckBox_NachInfodruckAussteigen.Checked
        ' Saved at once instead of waiting for the Save in the FormClosing handler.
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_InfoArtikelAddieren_Click(sender As Object, e As EventArgs) Handles CheckBox_InfoArtikelAddieren.Click
        My.Settings.InfoArtikelAddieren = CheckBox_InfoArtikelAddieren.Checked
        My.Settings.Save()
    End Sub

    Private Sub ComboBox_KassenNrPrefixAusgabe_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_KassenNrPrefixAusgabe.LostFocus
        ' Non-numeric text is replaced by "0000" before storing, so the setting never receives
        ' text IsNumeric rejects; IsNumeric also accepts signs, spaces and decimal separators, so
        ' numeric-looking text such as "12,5" is stored as typed.
        If IsNumeric(ComboBox_KassenNrPrefixAusgabe.Text) = False Then ComboBox_KassenNrPrefixAusgabe.Text = "0000"
        My.Settings.KassenNrPrefixAusgabe = ComboBox_KassenNrPrefixAusgabe.Text
    End Sub

    Private Sub CheckBox_modifikationen_Click(sender As Object, e As EventArgs) Handles CheckBox_modifikationen.Click
        My.Settings.ModifikationenInHandelskasse = CheckBox_modifikationen.Checked
    End Sub

    Private Sub CheckBox_Stornogrund_Click(sender As Object, e As EventArgs) Handles CheckBox_Stornogrund.Click
        My.Settings.Stornogrund = CheckBox_Stornogrund.Checked
    End Sub

    Private Sub checkbox_TelefonAufA4_Click(sender As Object, e As EventArgs) Handles checkbox_TelefonAufA4.Click
        My.Settings.TelefonAufA4 = checkbox_TelefonAufA4.Checked
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_minuspositionen_Click(sender As Object, e As EventArgs) Handles CheckBox_minuspositionen.Click
        My.Settings.MinusPositionStreichen = CheckBox_minuspositionen.Checked
    End Sub

    Private Sub CheckBox_NullPreisInfoartikel_Click(sender As Object, e As EventArgs) Handles CheckBox_NullPreisInfoartikel.Click
        My.Settings.NullPreisInfoartikelNichtdrucken = CheckBox_NullPreisInfoartikel.Checked
    End Sub

    Private Sub CheckBox_NullpreisArtikelNichtDrucken_Click(sender As Object, e As EventArgs) Handles CheckBox_NullpreisArtikel.Click
        My.Settings.NullPreisArtikelNichtdrucken = CheckBox_NullpreisArtikel.Checked
    End Sub

    Private Sub CheckBox_KeineNegativMengen_Click(sender As Object, e As EventArgs) Handles CheckBox_KeineNegativMengen.Click
        My.Settings.KeineNegativMengen = CheckBox_KeineNegativMengen.Checked
    End Sub

    Private Sub CheckBox_OffeneTischeAmTagesabschluss_Click(sender As Object, e As EventArgs) Handles CheckBox_OffeneTischeAmTagesabschluss.Click
        My.Settings.OffeneTischeAmTagesabschluss = CheckBox_OffeneTischeAmTagesabschluss.Checked
    End Sub

    Private Sub CheckBox_AlleReduziertenPreiseZeigen_Click(sender As Object, e As EventArgs) Handles CheckBox_AlleReduziertenPreiseZeigen.Click
        My.Settings.AlleReduziertenPreiseZeigen = CheckBox_AlleReduziertenPreiseZeigen.Checked
    End Sub

    Private Sub CheckBox_Kundenfreifeld_Click(sender As Object, e As EventArgs) Handles CheckBox_Kundenfreifeld.Click
        My.Settings.Kundenfreifeld = CheckBox_Kundenfreifeld.Checked
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_Systemzeitpruefung_Click(sender As Object, e As EventArgs) Handles CheckBox_Systemzeitpruefung.Click
        My.Settings.Systemzeitpruefung = CheckBox_Systemzeitpruefung.Checked
    End Sub

    Private Sub CheckBox_AlleReduziertenProzenteZeigen_Click(sender As Object, e As EventArgs) Handles CheckBox_AlleReduziertenProzenteZeigen.Click
        My.Settings.AlleReduziertenProzenteZeigen = CheckBox_AlleReduziertenProzenteZeigen.Checked
    End Sub

    Private Sub checkbox_strichliert_Click(sender As Object, e As EventArgs) Handles checkbox_strichliert.Click
        My.Settings.Strichliert = checkbox_strichliert.Checked
    End Sub

    Private Sub CheckBox_Funktionsebeneautomatischaktualisieren_Click(sender As Object, e As EventArgs) Handles CheckBox_Funktionsebeneautomatischaktualisieren.Click
        My.Settings.Funktionsebeneautomatischaktualisieren = CheckBox_Funktionsebeneautomatischaktualisieren.Checked
    End Sub

    Private Sub CheckBox_BarcodeWarnung_Click(sender As Object, e As EventArgs) Handles CheckBox_BarcodeWarnung.Click
        My.Settings.Barcodewarnung = CheckBox_BarcodeWarnung.Checked
    End Sub

    Private Sub CheckBox_ZeigeGesamtPreis_Click(sender As Object, e As EventArgs) Handles CheckBox_ZeigeGesamtPreis.Click
        My.Settings.ZeigeGesamtPreis = CheckBox_ZeigeGesamtPreis.Checked
    End Sub

    Private Sub ComboBox_ModifikatorenPraefix_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_ModifikatorenPraefix.KeyUp
        ' Any key release overwrites the text with "-" and stores it, so typing cannot enter
        ' another prefix; other values arrive only by picking a list entry, which raises
        ' SelectedIndexChanged.
        ComboBox_ModifikatorenPraefix.Text = "-"
        My.Settings.SpeisenaenderungsKuerzel = ComboBox_ModifikatorenPraefix.Text
    End Sub

    Private Sub ComboBox_ModifikatorenPraefix_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_ModifikatorenPraefix.SelectedIndexChanged
        My.Settings.SpeisenaenderungsKuerzel = ComboBox_ModifikatorenPraefix.Text
    End Sub

    Private Sub TextBox_MehrWenigerMultiplikator_LostFocus(sender As Object, e As EventArgs) Handles TextBox_MehrWenigerMultiplikator.LostFocus
        ' An empty box becomes "1,00" first, so clearing the field restores the default without
        ' raising the non-numeric message.
        If TextBox_MehrWenigerMultiplikator.Text = "" Then TextBox_MehrWenigerMultiplikator.Text = "1,00"
        If IsNumeric(TextBox_MehrWenigerMultiplikator.Text) = False Then
            MessageboxSelf("Der Mehr/Weniger Multiplikator muss numerisch sein und zwischen 0 und 1 liegen!", "Ungültiger Wert!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox_MehrWenigerMultiplikator.Text = "1,00"
        End If
        ' The text is compared with numbers by implicit conversion in the current culture, which
        ' is why the IsNumeric check must run first; with comma decimals "0,5" gives 0.5 and is
        ' kept, while "1,5" gives 1.5, shows the message and becomes "1,00". Both bounds are
        ' inclusive, so "0" and "1" pass.
        If TextBox_MehrWenigerMultiplikator.Text < 0 Or TextBox_MehrWenigerMultiplikator.Text > 1 Then
            MessageboxSelf("Der Mehr/Weniger Multiplikator muss zwischen 0 und 1 liegen!", "Ungültiger Wert!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox_MehrWenigerMultiplikator.Text = "1,00"
        End If
        My.Settings.MehrWenigerMultiplikator = TextBox_MehrWenigerMultiplikator.Text
    End Sub

    Private Sub CheckBox_Zaehlfunktion_Click(sender As Object, e As EventArgs) Handles CheckBox_Zaehlfunktion.Click
        My.Settings.ZaehlfunktionInfobeleg = CheckBox_Zaehlfunktion.Checked
    End Sub

    ''' <summary>
    ''' Collects the fields that have no handler of their own, saves all settings, then records a
    ''' change-log entry, reloads the article data and checks the tax rates, in that order.
    ''' </summary>
    Private Sub frm_SystemSetup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        FRM_VirtuelleKundenanzeige.Hide()
        My.Settings.SMSAPI = TextBox_SMSAPI.Text
        My.Settings.SMSAbsender = TextBox_SMSAbsender.Text
        My.Settings.SMSTagab = CheckBox_SMSTag.Checked
        My.Settings.SMSPeriode = CheckBox_SMSPeriode.Checked
        My.Settings.SMSEmpfaenger = TextBox_SMSEmpfaenger.Text
        My.Settings.Steuersatz1 = TextBox_Steuer1.Text
        My.Settings.Steuersatz2 = TextBox_Steuer2.Text
        My.Settings.Steuersatz3 = TextBox_Steuer3.Text
        My.Settings.Steuersatz4 = TextBox_Steuer4.Text
        My.Settings.FuenfRappenRundung = CheckBox_fuenfrappenrundung.Checked
        ' The global Steuersatz array is refreshed at indexes 1 to 4 from the settings just
        ' written, so it holds the values as converted by the settings rather than the raw text.
        Steuersatz(1) = My.Settings.Steuersatz1
        Steuersatz(2) = My.Settings.Steuersatz2
        Steuersatz(3) = My.Settings.Steuersatz3
        Steuersatz(4) = My.Settings.Steuersatz4
        My.Settings.NettoAufRechnung = CheckBox_nettoaufrechnung.Checked
        My.Settings.Waehrungskuerzel = ComboBox_Waehrung.Text
        My.Settings.ZweitwaehrungKuerzel = TextBox_ZweitWaehrungskuerzel.Text

        ' Non-numeric factor text becomes "1" before storing; a stored factor equal to zero is
        ' then replaced by 1, so "0" or "0,00" ends as 1 and the factor is never saved as zero.
        If IsNumeric(TextBox_Umrechnungsfaktor.Text) = False Then TextBox_Umrechnungsfaktor.Text = "1"
        My.Settings.ZweitwaehrungFaktor = TextBox_Umrechnungsfaktor.Text
        If My.Settings.ZweitwaehrungFaktor = 0 Then My.Settings.ZweitwaehrungFaktor = 1
        My.Settings.Zweitwaehrungaktiv = CheckBox_Zweitewaehrung.Checked
        My.Settings.SteuersatzFuerAufladung = TextBox_SteuersatzKarten.Text
        My.Settings.SteuersatzFuerPunkte = TextBox_SteuersatzPunkte.Text
        ' Save runs before the log entry and the reload, so everything copied above and every
        ' value from the handlers that skip Save is persisted first.
        My.Settings.Save()
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Systemeinstellungen aufgerufen", "", 0)
        LadeArtikelDatenbank(0, "")
        PruefeSteuersaetze()
    End Sub

    ''' <summary>
    ''' Fixed geometry for the base panel; the other menu buttons copy whatever bounds this panel
    ''' has when they are clicked, so changing these numbers moves every menu panel shown
    ''' afterwards.
    ''' </summary>
    Private Sub Button_Grundeinstellungen_System_Click(sender As Object, e As EventArgs) Handles Button_Grundeinstellungen_System.Click
        With Panel_Grundeinstellungen_System
            .Left = 261
            .Top = 3
            .Width = 723
            .Height = 720
            .BringToFront()
        End With
    End Sub

    Private Sub Button_Menue_Oberflaeche_Click(sender As Object, e As EventArgs) Handles Button_Menue_Oberflaeche.Click
        Panel_Menue_Oberflaeche.Bounds = Panel_Grundeinstellungen_System.Bounds
        Panel_Menue_Oberflaeche.Visible = True
        Panel_Menue_Oberflaeche.BringToFront()

        ' The colour scheme text box and the three check boxes below are overwritten from the
        ' settings each time this panel opens, replacing any unsaved state they showed.
        TextBox_Farbschema.Text = My.Settings.StandardFarbSchema.ToString

        ZeigeFarbSchema()
        CheckBox_VFD.Checked = My.Settings.KundenDisplayAktiv
        CheckBox_Kassenlade.Checked = My.Settings.KassenLadeAktiv
        ' Checked mirrors Windows11ButtonsNichtZeigen exactly as stored, without inversion.
        CheckBox_Windows11Buttons.Checked = My.Settings.Windows11ButtonsNichtZeigen
    End Sub

    Private Sub Button_Menue_Beleg_Click(sender As Object, e As EventArgs) Handles Button_Menue_Beleg.Click
        Panel_Menue_Beleg.Bounds = Panel_Grundeinstellungen_System.Bounds
        Panel_Menue_Beleg.Visible = True
        Panel_Menue_Beleg.BringToFront()
    End Sub

    Private Sub Button_Menue_Sonstiges_Click(sender As Object, e As EventArgs) Handles Button_Menue_Sonstiges.Click
        Panel_Menue_Sonstiges.Bounds = Panel_Grundeinstellungen_System.Bounds
        Panel_Menue_Sonstiges.Visible = True
        Panel_Menue_Sonstiges.BringToFront()
    End Sub

    Private Sub Button_Menue_Verlassen_Click(sender As Object, e As EventArgs) Handles Button_Menue_Verlassen.Click
        Me.Close()
    End Sub

    Private Sub PictureBox_Eigen_Click(sender As Object, e As EventArgs) Handles PictureBox_Eigen.Click
        ' A single click only selects own-image mode, which reveals the file controls; the
        ' double-click handler below also opens the file dialog.
        My.Settings.Hintergrundbild = "bitte Bilddatei angeben"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub PictureBox_Eigen_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Eigen.DoubleClick
        ' The dialog handler does not use sender or e, so forwarding these arguments has no effect
        ' on it.
        btn_Hintergrundbildaendern_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Maps the setting onto the UI: "1", "2", "3" and "NONE" select the matching radio button,
    ''' "bitte Bilddatei angeben" selects own-image mode without a file, and any other text is taken
    ''' as a file path. The four file controls are hidden first and shown again only in the two
    ''' own-image cases. The locked-register preview is then reloaded independently of that choice.
    ''' </summary>
    Public Sub ZeigeHintergrundBilder()
        ' Wenn das Hintergrundbild nicht fetsgelegt ist, dann nimm Bild1:
        If My.Settings.Hintergrundbild = "" Then My.Settings.Hintergrundbild = "1"
        Label_Bilddatei.Visible = False
        TextBox_Hintergrundbild.Visible = False
        btn_Hintergrundbildaendern.Visible = False
        Label_beschriftungUnterBilddatei.Visible = False

        ' With Option Compare Text the keywords match regardless of case, so "none" selects the
        ' same branch as "NONE".
        Select Case My.Settings.Hintergrundbild
            Case "1"
                RadioButton_HG1.Checked = True
            Case "2"
                RadioButton_HG2.Checked = True
            Case "3"
                RadioButton_HG3.Checked = True
            Case "NONE"
                RadioButton_HGkein.Checked = True
            Case "bitte Bilddatei angeben"
                RadioButton_HGEigen.Checked = True
                Label_Bilddatei.Visible = True
                TextBox_Hintergrundbild.Visible = True
                btn_Hintergrundbildaendern.Visible = True
                Label_beschriftungUnterBilddatei.Visible = True
            Case Else
                RadioButton_HGEigen.Checked = True
                Label_Bilddatei.Visible = True
                TextBox_Hintergrundbild.Visible = True
                btn_Hintergrundbildaendern.Visible = True
                Label_beschriftungUnterBilddatei.Visible = True

                ' The preview is switched to CenterImage and repainted before loading, so a
                ' missing file leaves the old image centered; a successful load switches it to
                ' StretchImage.
                PictureBox_Eigen.SizeMode = PictureBoxSizeMode.CenterImage
                PictureBox_Eigen.Refresh()

                If File.Exists(My.Settings.Hintergrundbild) = True Then
                    Try
                        ' The old image is disposed only after the new one is assigned, so the
                        ' PictureBox never shows a disposed image; disposing it also releases the
                        ' file lock that Image.FromFile holds.
                        Dim altesBild As Image = PictureBox_Eigen.Image
                        PictureBox_Eigen.Image = Image.FromFile(My.Settings.Hintergrundbild)
                        If altesBild IsNot Nothing Then altesBild.Dispose()
                        PictureBox_Eigen.SizeMode = PictureBoxSizeMode.StretchImage
                    Catch
                        ' A file that exists but cannot be decoded resets the setting to "1" and
                        ' shows the resource photo centered.
                        My.Settings.Hintergrundbild = "1"
                        PictureBox_Eigen.Image = My.Resources.foto
                        PictureBox_Eigen.SizeMode = PictureBoxSizeMode.CenterImage
                    End Try
                End If
        End Select

        'das HIntergrundbild der Spermmeldung ermitteln und entsprechend laden
        If My.Settings.KasseGesperrtBild <> "" Then
            ' An unreadable file clears both the setting and its text box and shows the built-in
            ' background; a path to a missing file leaves the previous preview in place.
            Try
                If File.Exists(My.Settings.KasseGesperrtBild) = True Then
                    Dim altesGesperrtBild As Image = PictureBox_Gesperrtbild.Image
                    PictureBox_Gesperrtbild.Image = Image.FromFile(My.Settings.KasseGesperrtBild)
                    If altesGesperrtBild IsNot Nothing Then altesGesperrtBild.Dispose()
                End If
            Catch
                PictureBox_Gesperrtbild.Image = My.Resources.BFP_Background1
                My.Settings.KasseGesperrtBild = ""
                TextBox_KassegesperrtBild.Text = ""
            End Try
        Else
            ' An empty path always shows the built-in background.
            PictureBox_Gesperrtbild.Image = My.Resources.BFP_Background1
        End If
    End Sub

    ''' <summary>
    ''' Each picture and its radio button set the same keyword, so clicking either leads to the same
    ''' refresh; Panel_HGWeiss stands for "NONE".
    ''' </summary>
    Private Sub RadioButton_HG1_Click(sender As Object, e As EventArgs) Handles RadioButton_HG1.Click
        My.Settings.Hintergrundbild = "1"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub PictureBox_HG1_Click(sender As Object, e As EventArgs) Handles PictureBox_HG1.Click
        My.Settings.Hintergrundbild = "1"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub PictureBox_HG2_Click(sender As Object, e As EventArgs) Handles PictureBox_HG2.Click
        My.Settings.Hintergrundbild = "2"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub RadioButton_HG2_Click(sender As Object, e As EventArgs) Handles RadioButton_HG2.Click
        My.Settings.Hintergrundbild = "2"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub PictureBox_HG3_Click(sender As Object, e As EventArgs) Handles PictureBox_HG3.Click
        My.Settings.Hintergrundbild = "3"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub RadioButton_HG3_Click(sender As Object, e As EventArgs) Handles RadioButton_HG3.Click
        My.Settings.Hintergrundbild = "3"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub RadioButton_HGEigen_Click(sender As Object, e As EventArgs) Handles RadioButton_HGEigen.Click
        My.Settings.Hintergrundbild = "bitte Bilddatei angeben"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub Panel_HGWeiss_Click(sender As Object, e As EventArgs) Handles Panel_HGWeiss.Click
        My.Settings.Hintergrundbild = "NONE"
        ZeigeHintergrundBilder()
    End Sub

    Private Sub RadioButton_HGkein_Click(sender As Object, e As EventArgs) Handles RadioButton_HGkein.Click
        My.Settings.Hintergrundbild = "NONE"
        ZeigeHintergrundBilder()
    End Sub

    ''' <summary>
    ''' Shared by five check boxes: every click re-reads all five, so the settings match the current
    ''' state of each of them whichever one raised the event, and two other check boxes are made to
    ''' mirror the drawer and display boxes.
    ''' </summary>
    Private Sub CheckBox_Handelsmodus_Click(sender As Object, e As EventArgs) Handles CheckBox_Handelsmodus.Click, CheckBox_Kassenlade.Click, CheckBox_VFD.Click, CheckBox_automatischerWiedereinstieg.Click, CheckBox_Tischauswahl.Click
        Dim Warnton As Boolean = True
        My.Settings.KundenDisplayAktiv = CheckBox_VFD.Checked
        My.Settings.Tischanmeldungerforderlich = CheckBox_Tischauswahl.Checked
        My.Settings.AutomatischerWiedereinstieg = CheckBox_automatischerWiedereinstieg.Checked
        My.Settings.KassenLadeAktiv = CheckBox_Kassenlade.Checked
        CheckBox_KassenLadeaktiv.Checked = CheckBox_Kassenlade.Checked
        CheckBox_KundenanzeigeAktiv.Checked = CheckBox_VFD.Checked
        ' Warnton is always True, so its Case matches a checked box: unchecked stores mode 0,
        ' checked stores mode 3.
        Select Case CheckBox_Handelsmodus.Checked
            Case False
                My.Settings.Handelskassenmodus = 0
            Case Warnton
                My.Settings.Handelskassenmodus = 3
        End Select

        ' The warning only informs; the settings written above stay in effect even with an empty
        ' COM port.
        If My.Settings.KundenDisplayAktiv = True And My.Settings.KundenDisplayComPort = "" Then
            MessageboxSelf("Kundendisplay ist aktiviert jedoch noch nicht korrekt konfiguriert!", "Kundendisplayparameter fehlen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Button_Menue_EmailSetup_Click(sender As Object, e As EventArgs) Handles Button_Menue_EmailSetup.Click
        Panel_Menue_EmailSetup.Bounds = Panel_Grundeinstellungen_System.Bounds
        Panel_Menue_EmailSetup.Visible = True
        Panel_Menue_EmailSetup.BringToFront()
        ' After the panel is shown, the e-mail address LostFocus handler is invoked with this
        ' button's sender and arguments.
        textbox_EmailAdresse_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Stores the account fields and saves them before the test send, so the recipients passed to
    ''' it come from the settings just saved.
    ''' </summary>
    Private Sub Btn_KontoSpeichern_Click(sender As Object, e As EventArgs) Handles Btn_KontoSpeichern.Click
        My.Settings.EmailAktiv = CheckBox_EmailKontoAktivieren.Checked
        My.Settings.EmailBetreffZusatz = TextBox_EmailBetreffZusatz.Text
        My.Settings.EmailTextZusatz = TextBox_EmailTextZusatz.Text
        My.Settings.EmailAbsenderName = TextBox_EmailAbsenderName.Text
        My.Settings.EmailBerichte = CheckBox_EmailBeiBerichten.Checked
        My.Settings.EmailEmpfaenger = txt_EmailEmpfaenger.Text
        My.Settings.EmailCC = txt_EmailCC.Text
        My.Settings.EmailBCC = txt_EmailBCC.Text
        My.Settings.EmailCSV = CheckBox_CSV.Checked
        My.Settings.Save()

        ' Declared with upper bound 10, giving 11 slots, all Nothing; none is filled before the
        ' call.
        Dim AttachmentsListe(10) As String

        ' Trim makes a recipient of only spaces count as missing; the status label is shown in
        ' both branches.
        If Trim(My.Settings.EmailEmpfaenger) <> "" Then
            NeueEmailSenden(My.Settings.EmailEmpfaenger, My.Settings.EmailCC, My.Settings.EmailBCC, "TorleVia FlexX PRO - Email Test", "TorleVia FlexX PRO - Email Test", AttachmentsListe)
        Else
            MessageBox.Show("Empfänger fehlt!", "Empfänger fehlt!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Label_EmailSendeStatus.Visible = True
    End Sub

    Private Sub Button_Menue_Steuersatz_Click(sender As Object, e As EventArgs) Handles Button_Menue_Steuersatz.Click
        Panel_Menue_Steuersaetze.Bounds = Panel_Grundeinstellungen_System.Bounds
        Panel_Menue_Steuersaetze.Visible = True
        Panel_Menue_Steuersaetze.BringToFront()
    End Sub

    ''' <summary>
    ''' Presets fill only the four tax text boxes; they reach My.Settings and the Steuersatz array
    ''' when the form closes. An index of -1 or above 2 leaves the boxes unchanged.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Select Case ComboBox1.SelectedIndex
            Case 0
                TextBox_Steuer1.Text = "10,00"
                TextBox_Steuer2.Text = "20,00"
                TextBox_Steuer3.Text = "0,00"
                TextBox_Steuer4.Text = "13,00"
            Case 1
                TextBox_Steuer1.Text = "7,00"
                TextBox_Steuer2.Text = "19,00"
                TextBox_Steuer3.Text = "0,00"
                TextBox_Steuer4.Text = "0,00"
            Case 2
                TextBox_Steuer1.Text = "2,50"
                TextBox_Steuer2.Text = "7,70"
                TextBox_Steuer3.Text = "0,00"
                TextBox_Steuer4.Text = "3,70"
        End Select
    End Sub

End Class
