' Collects a price, a percentage discount, a card top-up amount or a person count through an
' on-screen keypad, and hands the result back in shared VariablerPreis* variables rather than as a
' return value. Before showing the form, the caller sets VariablerPreisArtikelIndex,
' VariablerPreisPreis, VariablerPreisBezeichnung and variablerPreisZusatztext. On load,
' VariablerPreisPreis picks the mode: -3333 means card top-up, -6666 means person count, and any
' other value means free price entry. The chosen mode is kept in the window title, and later
' handlers compare against that title. Each exit path writes VariablerPreisPreis and
' VariablerPreisSteuer before closing: OK, a fixed-price button, the percentage button, or cancel.
Option Compare Text

Public Class frm_Preiseingabe


    ''' <summary>
    ''' Books the typed value as the price, using the first tax rate of the current article.
    ''' </summary>
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click

        ' In person-count mode the name check is skipped, because the name box is hidden there.
        If Trim(textbox_Bezeichnung.Text).Length < 2 And Me.Text <> "Personenanzahl eingeben" Then
            MessageboxSelf("Artikelbezeichnung muss eine aussagekräftige Bezeichnung enthalten!", "Weniger als 2 Zeichen nicht erlaubt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Non-numeric text, or a value outside ±100000, returns silently and leaves the form open
        ' for correction.
        If Not IsNumeric(textbox_preis.Text) Then
            Exit Sub
        End If

        If textbox_preis.Text < -100000 Or textbox_preis.Text > 100000 Then
            Exit Sub
        End If

        ' A blank or sign-only entry is booked as price zero.
        If textbox_preis.Text = "" Or textbox_preis.Text = "-" Or textbox_preis.Text = "-0" Or textbox_preis.Text = "-," Then

            VariablerPreisPreis = 0
            VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer1
            VariablerPreisPrefix = ""
        Else
            ' The keypad text is converted implicitly to a number; the comma comes from btn_komma
            ' and acts as the decimal separator.
            VariablerPreisPreis = textbox_preis.Text
            VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer1
            VariablerPreisPrefix = ""
        End If

        ' For articles with a variable selling price, the entered price also becomes the base that
        ' the percentage button later discounts from when Preis1 is zero.
        If Artikelliste(VariablerPreisArtikelIndex).VariablerVerkaufspreis = True Then
            VariablerPreisNormalPreis = VariablerPreisPreis
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel writes -33333 into the price and sets Folgeartikelnichtbuchen, so the caller can tell
    ''' a cancel apart from a booked price.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        Folgeartikelnichtbuchen = True

        VariablerPreisPreis = -33333
        VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer1
        VariablerPreisPrefix = ""

        textbox_preis.Text = "0"
        Me.Close()
    End Sub

    Private Sub frm_Preiseingabe_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        textbox_preis.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole layout on every load from the mode sentinel in VariablerPreisPreis, then
    ''' copies the shared name and extra text into the boxes.
    ''' </summary>
    Private Sub frm_Preiseingabe_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Cleared here so that only a cancel during this showing leaves the flag set.
        Folgeartikelnichtbuchen = False

        btn_ProzentOk.Visible = True
        If Artikelliste(VariablerPreisArtikelIndex).VariablerVerkaufspreis = True Then
            btn_ProzentOk.Visible = False
        End If

        ' Zero and the top-up sentinel open with an empty box. Any other prefill is shown with two
        ' decimals, so 12.5 appears as 12.50 in the current culture's format.
        If VariablerPreisPreis = 0 Or VariablerPreisPreis = -3333 Then
            textbox_preis.Text = ""
        Else
            textbox_preis.Text = FormatNumber(VariablerPreisPreis, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End If
        textbox_preis.SelectAll()
        VariablerPreisPrefix = ""

        ' Restores the full-size layout first, because the person-count branch shrinks the form
        ' and hides these controls.
        btn_Preis1.Visible = True
        btn_Preis2.Visible = True
        btn_Preis3.Visible = True
        btn_Preis4.Visible = True
        btn_Preis5.Visible = True
        btn_Preis6.Visible = True
        btn_ProzentOk.Visible = True
        textbox_Bezeichnung.Visible = True
        btn_tastatur.Visible = True
        pic_bonitflexX.Left = 467
        Me.Width = 732
        Me.Height = 433

        If VariablerPreisPreis = -3333 Then
            ' Top-up mode switches to article entry 0 and overwrites its six prices in the shared
            ' list, so the quick buttons offer the amounts 10, 20, 30, 50, 100 and 200.
            VariablerPreisArtikelIndex = 0

            Artikelliste(VariablerPreisArtikelIndex).Preis1 = 10
            Artikelliste(VariablerPreisArtikelIndex).Preis2 = 20
            Artikelliste(VariablerPreisArtikelIndex).Preis3 = 30
            Artikelliste(VariablerPreisArtikelIndex).Preis4 = 50
            Artikelliste(VariablerPreisArtikelIndex).Preis5 = 100
            Artikelliste(VariablerPreisArtikelIndex).Preis6 = 200


            btn_Preis1.Visible = True
            btn_Preis2.Visible = True
            btn_Preis3.Visible = True
            btn_Preis4.Visible = True
            btn_Preis5.Visible = True
            btn_Preis6.Visible = True

            btn_Preis1.Text = FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis1, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis2.Text = FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis2, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis3.Text = FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis3, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis4.Text = FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis4, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis5.Text = FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis5, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis6.Text = FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis6, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            lbl_schnellpreis.Text = "Summenvorschläge:"
            ' The window title set here is the mode flag that btn_ok_Click and
            ' textbox_preis_TextChanged test.
            Me.Text = "Kundenkarte aufladen"
            btn_ProzentOk.Visible = False
            textbox_preis.Text = ""

        ElseIf VariablerPreisPreis = -6666 Then
            ' Person-count mode shows only the keypad and OK. It hides the quick buttons, the name
            ' box and the keyboard button, and moves the picture left to fit the narrower form.
            Me.Width = 549
            Me.Height = 372

            lbl_schnellpreis.Text = ""
            Me.Text = "Personenanzahl eingeben"
            textbox_preis.Text = ""
            btn_Preis1.Visible = False
            btn_Preis2.Visible = False
            btn_Preis3.Visible = False
            btn_Preis4.Visible = False
            btn_Preis5.Visible = False
            btn_Preis6.Visible = False
            btn_ProzentOk.Visible = False
            textbox_Bezeichnung.Visible = False
            btn_tastatur.Visible = False
            pic_bonitflexX.Left = 281
        Else
            btn_Preis1.Text = "Normal: " & FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis1, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis2.Text = My.Settings.PreisBezeichnung2 & ": " & FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis2, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis3.Text = My.Settings.PreisBezeichnung3 & ": " & FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis3, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis4.Text = My.Settings.PreisBezeichnung4 & ": " & FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis4, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis5.Text = My.Settings.PreisBezeichnung5 & ": " & FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis5, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            btn_Preis6.Text = "Ausser Haus: " & FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis6, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            ' Buttons 2 to 6 appear only for price levels that are nonzero. Button 1 keeps its
            ' visibility from the reset above.
            If Artikelliste(VariablerPreisArtikelIndex).Preis2 <> 0 Then
                btn_Preis2.Visible = True
            Else
                btn_Preis2.Visible = False
            End If

            If Artikelliste(VariablerPreisArtikelIndex).Preis3 <> 0 Then
                btn_Preis3.Visible = True
            Else
                btn_Preis3.Visible = False
            End If

            If Artikelliste(VariablerPreisArtikelIndex).Preis4 <> 0 Then
                btn_Preis4.Visible = True
            Else
                btn_Preis4.Visible = False
            End If

            If Artikelliste(VariablerPreisArtikelIndex).Preis5 <> 0 Then
                btn_Preis5.Visible = True
            Else
                btn_Preis5.Visible = False
            End If

            If Artikelliste(VariablerPreisArtikelIndex).Preis6 <> 0 Then
                btn_Preis6.Visible = True
            Else
                btn_Preis6.Visible = False
            End If

            lbl_schnellpreis.Text = "Preisvorschläge"
            Me.Text = "Freie Preiseingabe"

            btn_ProzentOk.Visible = True

        End If

        lbl_Artikel.Text = VariablerPreisBezeichnung
        textbox_Bezeichnung.Text = VariablerPreisBezeichnung
        textbox_zusatztext.Text = variablerPreisZusatztext

        ' The percentage button names its base amount: Preis1 when it is nonzero, otherwise
        ' VariablerPreisNormalPreis. btn_ProzentOk_Click applies the same rule.
        If Artikelliste(VariablerPreisArtikelIndex).Preis1 <> 0 Then
            btn_ProzentOk.Text = textbox_preis.Text & " % vom Artikelpreis (" & FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis1, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ") abziehen"
        Else
            btn_ProzentOk.Text = textbox_preis.Text & " % vom variablen Preis (" & FormatNumber(VariablerPreisNormalPreis, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ") abziehen"
        End If
        btn_ok.Text = "Artikel mit dem Preis " & textbox_preis.Text & " buchen"

        ' The special modes replace the booking captions. Option Compare Text makes these title
        ' comparisons case-insensitive.
        If Me.Text = "Personenanzahl eingeben" Then
            btn_ok.Text = "OK"
            lbl_Artikel.Text = "Personenanzahl eingeben"

        End If

        If Me.Text = "Kundenkarte aufladen" Then
            btn_ok.Text = "Wieviel aufladen?"
            lbl_Artikel.Text = "Kundenkarte aufladen"

        End If


        textbox_preis.Focus()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn_del.Click
        textbox_preis.Text = ""
    End Sub

    Private Sub btn_0_Click(sender As Object, e As EventArgs) Handles btn_0.Click
        textbox_preis.Text &= "0"
    End Sub

    Private Sub btn_komma_Click(sender As Object, e As EventArgs) Handles btn_komma.Click
        ' Removes any existing comma before appending one, so the text holds at most one comma;
        ' pressing comma on "12,5" gives "125,".
        textbox_preis.Text = Replace(textbox_preis.Text, ",", "")
        textbox_preis.Text &= ","
    End Sub

    Private Sub btn_1_Click(sender As Object, e As EventArgs) Handles btn_1.Click
        textbox_preis.Text &= "1"
    End Sub

    Private Sub btn_2_Click(sender As Object, e As EventArgs) Handles btn_2.Click
        textbox_preis.Text &= "2"
    End Sub

    Private Sub btn_3_Click(sender As Object, e As EventArgs) Handles btn_3.Click
        textbox_preis.Text &= "3"
    End Sub

    Private Sub btn_4_Click(sender As Object, e As EventArgs) Handles btn_4.Click
        textbox_preis.Text &= "4"
    End Sub

    Private Sub btn_5_Click(sender As Object, e As EventArgs) Handles btn_5.Click
        textbox_preis.Text &= "5"
    End Sub

    Private Sub btn_6_Click(sender As Object, e As EventArgs) Handles btn_6.Click
        textbox_preis.Text &= "6"
    End Sub

    Private Sub btn_7_Click(sender As Object, e As EventArgs) Handles btn_7.Click
        textbox_preis.Text &= "7"
    End Sub

    Private Sub btn_8_Click(sender As Object, e As EventArgs) Handles btn_8.Click
        textbox_preis.Text &= "8"
    End Sub

    Private Sub btn_9_Click(sender As Object, e As EventArgs) Handles btn_9.Click
        textbox_preis.Text &= "9"
    End Sub

    Private Sub btn_minus_Click(sender As Object, e As EventArgs) Handles btn_minus.Click
        ' Toggles the sign. Replace removes every minus, so "-5" becomes "5".
        If Not Strings.Left(textbox_preis.Text, 1) = "-" Then
            textbox_preis.Text = "-" & textbox_preis.Text
        Else
            textbox_preis.Text = Replace(textbox_preis.Text, "-", "")

        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the six quick buttons. Each button's Tag, "1" to "6", picks the matching
    ''' price level and its own tax rate.
    ''' </summary>
    Private Sub Fixpreis_Click(sender As Object, e As EventArgs) Handles btn_Preis1.Click, btn_Preis2.Click, btn_Preis3.Click, btn_Preis4.Click, btn_Preis5.Click, btn_Preis6.Click

        If Trim(textbox_Bezeichnung.Text).Length < 2 Then
            MessageboxSelf("Artikelbezeichnung muss eine aussagekräftige Bezeichnung enthalten!", "Weniger als 2 Zeichen nicht erlaubt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        VariablerPreisPrefix = ""
        ' The Tag is compared as text. A tag outside "1" to "6" leaves price and tax unchanged,
        ' and the form still closes.
        Select Case sender.tag
            Case "1"
                VariablerPreisPreis = Artikelliste(VariablerPreisArtikelIndex).Preis1
                VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer1

            Case "2"
                VariablerPreisPreis = Artikelliste(VariablerPreisArtikelIndex).Preis2
                VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer2

            Case "3"
                VariablerPreisPreis = Artikelliste(VariablerPreisArtikelIndex).Preis3
                VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer3

            Case "4"
                VariablerPreisPreis = Artikelliste(VariablerPreisArtikelIndex).Preis4
                VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer4

            Case "5"
                VariablerPreisPreis = Artikelliste(VariablerPreisArtikelIndex).Preis5
                VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer5

            Case "6"
                VariablerPreisPreis = Artikelliste(VariablerPreisArtikelIndex).Preis6
                VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer6
        End Select

        Me.Close()

    End Sub

    Private Sub textbox_preis_KeyUp(sender As Object, e As KeyEventArgs) Handles textbox_preis.KeyUp
        ' Enter in the price box follows the same validation path as clicking OK.
        If e.KeyCode = Keys.Enter Then
            btn_ok.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Strips special characters and publishes the name. An empty name is stored as "unbenannt",
    ''' while the box itself stays empty.
    ''' </summary>
    Private Sub textbox_Bezeichnung_LostFocus(sender As Object, e As EventArgs) Handles textbox_Bezeichnung.LostFocus
        textbox_Bezeichnung.Text = EntferneSonderzeichen(textbox_Bezeichnung.Text)
        VariablerPreisBezeichnung = textbox_Bezeichnung.Text
        If VariablerPreisBezeichnung = "" Then VariablerPreisBezeichnung = "unbenannt"
    End Sub

    Private Sub textbox_Bezeichnung_TextChanged(sender As Object, e As EventArgs) Handles textbox_Bezeichnung.TextChanged

    End Sub

    Private Sub btn_tastatur_Click(sender As Object, e As EventArgs) Handles btn_tastatur.Click
        ZeigeOnScreenTastatur()
    End Sub

    ''' <summary>
    ''' The extra text is cleaned the same way and published, but an empty value is kept as it is.
    ''' </summary>
    Private Sub textbox_zusatztext_LostFocus(sender As Object, e As EventArgs) Handles textbox_zusatztext.LostFocus
        textbox_zusatztext.Text = EntferneSonderzeichen(textbox_zusatztext.Text)
        variablerPreisZusatztext = textbox_zusatztext.Text
    End Sub

    ''' <summary>
    ''' Keeps the button captions in step with the typed value. In person-count mode the captions
    ''' are left as Load set them.
    ''' </summary>
    Private Sub textbox_preis_TextChanged(sender As Object, e As EventArgs) Handles textbox_preis.TextChanged

        If Me.Text = "Personenanzahl eingeben" Then Exit Sub

        If Me.Text = "Kundenkarte aufladen" Then
            btn_ok.Text = textbox_preis.Text & " aufladen"
        ElseIf Me.Text = "Personenanzahl eingeben" Then
            btn_ok.Text = textbox_preis.Text & " Personen"
        Else
            ' The base for the percentage caption is chosen the same way as in Load and
            ' btn_ProzentOk_Click.
            If Artikelliste(VariablerPreisArtikelIndex).Preis1 <> 0 Then
                btn_ProzentOk.Text = textbox_preis.Text & " % vom Artikelpreis (" & FormatNumber(Artikelliste(VariablerPreisArtikelIndex).Preis1, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ") abziehen"
            Else
                btn_ProzentOk.Text = textbox_preis.Text & " % vom variablen Preis (" & FormatNumber(VariablerPreisNormalPreis, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ") abziehen"
            End If

            btn_ok.Text = "Artikel mit dem Preis " & textbox_preis.Text & " buchen"
        End If
    End Sub



    ''' <summary>
    ''' Treats the typed value as a discount percent and books the reduced price, using the first
    ''' tax rate.
    ''' </summary>
    Private Sub btn_ProzentOk_Click(sender As Object, e As EventArgs) Handles btn_ProzentOk.Click

        If Trim(textbox_Bezeichnung.Text).Length < 2 Then
            MessageboxSelf("Artikelbezeichnung muss eine aussagekräftige Bezeichnung enthalten!", "Weniger als 2 Zeichen nicht erlaubt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not IsNumeric(textbox_preis.Text) Then
            Exit Sub
        End If

        ' Only percentages above 0 and up to 100 are accepted; anything else returns and leaves
        ' the form open.
        If textbox_preis.Text <= 0 Or textbox_preis.Text > 100 Then
            Exit Sub
        End If

        If textbox_preis.Text = "" Or textbox_preis.Text = "-" Or textbox_preis.Text = "-0" Or textbox_preis.Text = "-," Then

            VariablerPreisPreis = 0
            VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer1
            VariablerPreisPrefix = ""
        Else
            If Artikelliste(VariablerPreisArtikelIndex).Preis1 <> 0 Then
                ' The price is the base times (100 − percent) / 100. With Preis1 = 20 and 15
                ' entered, the result is 20 / 100 × 85 = 17.
                VariablerPreisPreis = (Artikelliste(VariablerPreisArtikelIndex).Preis1 / 100) * (100 - textbox_preis.Text)
                VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer1
                VariablerPreisPrefix = ""
            Else
                ' For an article without Preis1, the discount applies to
                ' VariablerPreisNormalPreis, which btn_ok_Click sets for variable-price articles.
                VariablerPreisPreis = (VariablerPreisNormalPreis / 100) * (100 - textbox_preis.Text)
                VariablerPreisSteuer = Artikelliste(VariablerPreisArtikelIndex).Steuer1
                VariablerPreisPrefix = ""
            End If

        End If

        Me.Close()
    End Sub
End Class
