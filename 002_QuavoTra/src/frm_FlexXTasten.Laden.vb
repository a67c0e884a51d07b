' Prepares the touchscreen key editor when the form loads: colour swatches come from the chosen
' colour scheme, editing flags are reset, and the layer list and jump-layer and article combo
' boxes are filled. Layer 3 in area 0 is then opened for editing. The layer load runs before any
' layer name is read into the lists or labels. A button closes the form.
Option Compare Text

Imports QuavoTra.mdl_Hauptmodul
Imports QuavoTra.frm_Hauptformular

Partial Public Class frm_FlexXTasten
    Inherits System.Windows.Forms.Form

    Private Sub frm_FlexXTasten_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "TorleVia FlexX PRO - Touchscreen Tasten konfigurieren (" & My.Settings.TouchLayoutName & ")"

        Panel_BildEinfuegen.Visible = False

        Panel_weiss.Visible = False

        ' Each scheme entry is a comma-separated list, and the first two characters of every item
        ' are dropped before hex conversion; fewer than six items would make the indexing below
        ' fail.
        Dim FarbZusammenstellung() As String = Split(myColorSchemes(My.Settings.StandardFarbSchema), ",")
        Farbpanel1.BackColor = HEXtoColor(FarbZusammenstellung(0).Substring(2))
        Farbpanel2.BackColor = HEXtoColor(FarbZusammenstellung(1).Substring(2))
        Farbpanel3.BackColor = HEXtoColor(FarbZusammenstellung(2).Substring(2))
        Farbpanel4.BackColor = HEXtoColor(FarbZusammenstellung(3).Substring(2))
        Farbpanel5.BackColor = HEXtoColor(FarbZusammenstellung(4).Substring(2))
        Farbpanel9.BackColor = HEXtoColor(FarbZusammenstellung(5).Substring(2))

        btn_Standardschriftart.Text = "Standard: " & My.Settings.StandardSchriftartName & " " & My.Settings.StandardSchriftartGroesse.ToString

        If My.Settings.Funktionsebeneautomatischaktualisieren = True Then mdl_Hauptmodul.SchreibeFunktionenAufEbene28()

        NochmalStart = False

        TastenVerschiebenMitFingerJetzt = False

        LetzteTastenKundennummer = ""

        LadeTouchscreenEbenen()

        ZeigeEbenenInListview()

        ComboBox_Sprungebene.Items.Clear()

        ' Layers 1 to 200 are listed in order, so combo item index 0 stands for layer 1; appending
        ' "" turns a Nothing name into an empty string.
        For IB As Integer = 1 To 200
            ComboBox_Sprungebene.Items.Add(Touchebenen(IB).Name & "")
        Next

        ComboBox_ArtikelAuswahl.Items.Clear()

        Dim myMaxArtikelnummer As Integer = MaxArtikelAnzahlLoaded
        ' Articles 1 to MaxArtikelAnzahlLoaded are added as "number | description"; a count of
        ' zero leaves the box empty.
        For IC As Integer = 1 To myMaxArtikelnummer
            ComboBox_ArtikelAuswahl.Items.Add(Artikelliste(IC).Artikelnummer & " | " & Artikelliste(IC).Artikelbezeichnung)
        Next

        Bereich = 0
        ' The starting layer must match the hard-coded layer 3 in the label text below.
        AktuelleEbene = 3

        TextBox_NameEbene.Text = Touchebenen(AktuelleEbene).Name
        lbl_ebenenid.Text = AktuelleEbene

        LadeTouchscreenTasten(AktuelleEbene)

        ShowBereich(Bereich)

        Tastennummer = 0

        Farbpanel6.BackColor = My.Settings.TouchTastenFarbe

        ' Only the style differs between the two branches; name and size come from the same
        ' settings.
        If My.Settings.StandardSchriftartBold = True Then
            btn_Standardschriftart.Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Bold)
        Else
            btn_Standardschriftart.Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Regular)
        End If

        Label_EbeneInBearbeitung.Text = "Tasten von '" & Touchebenen(3).Name & "' bearbeiten"

        Panel_Touchtasten.Focus()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


End Class
