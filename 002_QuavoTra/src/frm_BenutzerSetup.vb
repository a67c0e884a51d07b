Option Compare Text

''' <summary>
''' Bediener und ihre Rechte in User.bfp (Plätze 1 bis MaxBedienerAnzahlEver - 1), Anmeldecodes, Fingerprint-Einlernen
''' (frm_Fingerprint liefert die Abdrücke und ruft danach ZeigeBenutzerInListview/ZeigeAktuelleBedienerDatenAmFormular)
''' und das Kellnerschloss am COM-Port. Der Bediener in Bearbeitung ist BedienerIndexInBearbeitung.
''' </summary>
Public Class frm_BenutzerSetup

    Private Sub frm_BenutzerSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The controls built here are later found by name as Feld_ followed by the member name, as
        ' with Feld_Name and Feld_AnmeldeCode1.
        FelderAnlegen(TableLayoutPanel_Felder, GetType(BedienerStructure), "Benutzer_ID", "BenutzerBild_memo", "Finger1_memo", "Finger2_memo", "Finger3_memo", "ArbeitsZeitAngemeldet")
        With ListView_Benutzer.Columns
            .Clear()
            .Add("ID", 50) : .Add("Name", 190) : .Add("Manager", 60) : .Add("gesperrt", 55)
        End With
        ComboBox_ComPort.Items.Clear()
        ComboBox_ComPort.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        ComboBox_ComPort.Text = RS232_Comport
        ComboBox_Baudrate.Items.Clear()
        ComboBox_Baudrate.Items.AddRange({"9600", "19200", "38400", "57600", "115200"})
        ComboBox_Baudrate.Text = RS232_Baudrate.ToString
        lbl_FingerDreiMalAuflegen.Text = ""
        lbl_Schluessel.Text = ""
        LadeBedienerDatenbank("")
        ' Any index outside 1 to MaxBedienerAnzahlEver - 1, such as an unset 0, falls back to the
        ' first slot.
        If BedienerIndexInBearbeitung < 1 Or BedienerIndexInBearbeitung >= MaxBedienerAnzahlEver Then BedienerIndexInBearbeitung = 1
        ZeigeBenutzerInListview()
        ZeigeAktuelleBedienerDatenAmFormular()
    End Sub

    Public Sub ZeigeBenutzerInListview()
        ListView_Benutzer.Items.Clear()
        ' Slot 0 and the last index are never listed, and slots without a name are skipped.
        For i As Integer = 1 To MaxBedienerAnzahlEver - 1
            If Bediener(i).Name <> "" Then
                With ListView_Benutzer.Items.Add(i.ToString)
                    .SubItems.AddRange({Bediener(i).Name, If(Bediener(i).ManagerRecht, "ja", ""), If(Bediener(i).gesperrt, "ja", "")})
                    ' The Tag holds the array index, so a selected row maps back to its slot
                    ' whatever its position in the list.
                    .Tag = i
                End With
            End If
        Next
    End Sub

    Public Sub ZeigeAktuelleBedienerDatenAmFormular()
        FelderZeigen(TableLayoutPanel_Felder, Bediener(BedienerIndexInBearbeitung))
        ' The fingerprint icon appears only when the stored fingerprint data is not empty.
        picture_Fingerprint1.Image = If(Bediener(BedienerIndexInBearbeitung).Finger1_memo <> "", My.Resources.fpyes, Nothing)
        picture_Fingerprint2.Image = If(Bediener(BedienerIndexInBearbeitung).Finger2_memo <> "", My.Resources.fpyes, Nothing)
        picture_Fingerprint3.Image = If(Bediener(BedienerIndexInBearbeitung).Finger3_memo <> "", My.Resources.fpyes, Nothing)
    End Sub

    Private Sub ListView_Benutzer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Benutzer.SelectedIndexChanged
        If ListView_Benutzer.SelectedItems.Count = 0 Then Exit Sub
        BedienerIndexInBearbeitung = CInt(ListView_Benutzer.SelectedItems(0).Tag)
        ZeigeAktuelleBedienerDatenAmFormular()
    End Sub

    Private Sub btn_neu_Click(sender As Object, e As EventArgs) Handles btn_neu.Click
        For i As Integer = 1 To MaxBedienerAnzahlEver - 1
            If Bediener(i).Name = "" Then
                BedienerIndexInBearbeitung = i
                ' The new entry carries only its ID and keeps an empty name until saved, so it is
                ' not listed yet, and another click on Neu would pick the same slot.
                Bediener(i) = New BedienerStructure With {.Benutzer_ID = i}
                ListView_Benutzer.SelectedItems.Clear()
                ZeigeAktuelleBedienerDatenAmFormular()
                TableLayoutPanel_Felder.Controls("Feld_Name").Focus()
                Exit Sub
            End If
        Next
        MessageboxSelf("Es sind bereits alle " & (MaxBedienerAnzahlEver - 1) & " Bedienerplätze belegt.", "Neuer Bediener", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        Try
            ' If FelderLesen throws, the assignment is skipped and the array keeps its previous
            ' data.
            Bediener(BedienerIndexInBearbeitung) = CType(FelderLesen(TableLayoutPanel_Felder, Bediener(BedienerIndexInBearbeitung)), BedienerStructure)
        Catch ex As Exception
            MessageboxSelf("Bitte prüfen Sie die Zahlenfelder: " & ex.Message, "Bediener", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        ' After writing, the data is reloaded from User.bfp so that the list and the form show
        ' what was stored.
        SchreibeBedienerDatenbank(BedienerIndexInBearbeitung, "", TempBedienerStruct)
        LadeBedienerDatenbank("")
        ZeigeBenutzerInListview()
        ZeigeAktuelleBedienerDatenAmFormular()
    End Sub

    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click
        If Bediener(BedienerIndexInBearbeitung).Name = "" Then Exit Sub
        If MessageboxSelf("Möchten Sie den Bediener '" & Bediener(BedienerIndexInBearbeitung).Name & "' wirklich löschen?", "Bediener löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' Der Platz bleibt in User.bfp und wird leer und gesperrt (SchreibeBedienerDatenbank vergibt einen Ersatzcode).
        Bediener(BedienerIndexInBearbeitung) = New BedienerStructure With {.Benutzer_ID = BedienerIndexInBearbeitung, .gesperrt = True}
        ' Written through the same path as a save, then reloaded and shown.
        SchreibeBedienerDatenbank(BedienerIndexInBearbeitung, "", TempBedienerStruct)
        LadeBedienerDatenbank("")
        ZeigeBenutzerInListview()
        ZeigeAktuelleBedienerDatenAmFormular()
    End Sub

    ''' <summary>
    ''' Einlernen eines der drei Finger: frm_Fingerprint sammelt drei Auflagen und speichert sie beim Bediener in Bearbeitung.
    ''' </summary>
    Private Sub btn_Einlernen_Click(sender As Object, e As EventArgs) Handles btn_Einlernen1.Click, btn_Einlernen2.Click, btn_Einlernen3.Click
        If Not My.Settings.FingerprintAktiv Then
            MessageboxSelf("Der Fingerprint-Leser ist nicht aktiviert.", "Fingerprint", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Bediener(BedienerIndexInBearbeitung).Name = "" Then Exit Sub
        ' The finger number is the last character of the button name: btn_Einlernen2 gives 2.
        Dim Finger As Integer = CInt(Strings.Right(DirectCast(sender, Button).Name, 1))
        frm_Fingerprint.FingerAnzeigeZuruecksetzen()
        ' The global FingerPrintWarteAufFinger marks which finger the next reads belong to, and
        ' closing the form resets it to 0.
        FingerPrintWarteAufFinger = Finger
        DirectCast(sender, Button).Text = "warte ..."
        ' The matching picture box is found by name, as picture_Fingerprint2, and shows the
        ' question-mark icon while waiting.
        DirectCast(GroupBox_Fingerprint.Controls("picture_Fingerprint" & Finger), PictureBox).Image = My.Resources.fpquestion
        lbl_FingerDreiMalAuflegen.Text = "Finger 3x auflegen"
    End Sub

    ''' <summary>
    ''' Öffnet das Kellnerschloss am gewählten Port (frm_hauptform.OeffneComPortKellnerschloss speichert die Werte oder sperrt
    ''' diesen Knopf). Danach wird der Code des nächsten aufgelegten Schlüssels als AnmeldeCode1 übernommen.
    ''' </summary>
    Private Sub btn_aktivierenUndTest_Click(sender As Object, e As EventArgs) Handles btn_aktivierenUndTest.Click
        ' Nothing is opened without a chosen port and a numeric baud rate.
        If ComboBox_ComPort.Text = "" Or Not IsNumeric(ComboBox_Baudrate.Text) Then Exit Sub
        ' The globals are set before the call because OeffneComPortKellnerschloss works from them.
        RS232_Kellnerschloss = True
        RS232_Comport = ComboBox_ComPort.Text
        RS232_Baudrate = CInt(ComboBox_Baudrate.Text)
        frm_hauptform.OeffneComPortKellnerschloss()
        ' The key is awaited only if RS232_Kellnerschloss is still True after the open attempt.
        If RS232_Kellnerschloss Then
            AufNeuenSchluesselCodeWarten = True
            lbl_Schluessel.Text = "Schlüssel auflegen ..."
        End If
    End Sub

    Private Sub frm_BenutzerSetup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Das Kellnerschloss legt den Schlüsselcode in TastaturPuffer und sendet Enter.
        If e.KeyCode = Keys.Enter And AufNeuenSchluesselCodeWarten And TastaturPuffer.Length > 0 Then
            ' The code lands in the field only and is stored when Speichern is clicked. Handled
            ' keeps this Enter from being processed further.
            TableLayoutPanel_Felder.Controls("Feld_AnmeldeCode1").Text = TastaturPuffer.ToString
            TastaturPuffer.Clear()
            lbl_Schluessel.Text = "Schlüssel erkannt"
            e.Handled = True
        End If
    End Sub

    Private Sub btn_schliessen_Click(sender As Object, e As EventArgs) Handles btn_schliessen.Click
        Close()
    End Sub

    Private Sub frm_BenutzerSetup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing both flags stops later fingerprint reads and key codes from being handled for
        ' this form once it is closed.
        FingerPrintWarteAufFinger = 0
        AufNeuenSchluesselCodeWarten = False
    End Sub

End Class
