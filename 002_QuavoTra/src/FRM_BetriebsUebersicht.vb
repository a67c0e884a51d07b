' Shows a summary of the current takings. It sums the invoices not yet closed out (TagabNr 0) per
' payment type from the Access database. It lists them with a grand total, the invoice count, the
' average basket and the open-table figures, and puts the same figures into an SMS text. Load does
' all the reading and builds SMSText, which Button_SMS_Click later sends, so sending relies on
' Load having run first. The daily SMS time lives in My.Settings.SMSBerichtUhrzeit as HH:mm:ss,
' and 00:00:00 means switched off.
Option Compare Text

Imports System.Data.OleDb

Public Class FRM_BetriebsUebersicht
    ''' <summary>
    ''' Filled once at the end of Load and read by Button_SMS_Click; it stays empty until Load has
    ''' finished.
    ''' </summary>
    Dim SMSText As String
    Private Sub FRM_BetriebsUebersicht_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker_SMS.Value = DateTime.Parse(My.Settings.SMSBerichtUhrzeit)

        ' The stored time doubles as the on/off switch: 00:00:00 means no daily SMS, and any other
        ' time ticks the box.
        If My.Settings.SMSBerichtUhrzeit = "00:00:00" Then
            CheckBox_SMSTaeglich.Checked = False
        Else
            CheckBox_SMSTaeglich.Checked = True
        End If

        Application.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        SMSText = ""

        ' Quelle: Access Datenbank
        Dim Conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";") ' Datenbank Pfad und Password angeben     

        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader

        ' Anzahl ermitteln
        Dim sql As String = "SELECT COUNT(*) FROM Rechnungen WHERE TagabNr=0"
        Dim myCommand As New OleDbCommand(sql, Conn)
        myCommand.Connection.Open()
        ' Counts the same rows that are summed below; the count is the divisor for the average
        ' basket.
        Dim anz As Long = CInt(myCommand.ExecuteScalar)
        myCommand.Connection.Close()
        myCommand.Dispose()

        ' Parallel arrays: slot ff holds a payment-type name and its running total. Slot 0 is
        ' never used, and only slots 1 to 200 are filled.
        Dim ZahlartenNamen(200) As String
        Dim ZahlartenSummen(200) As Double

        ' Verbindung zu Datenbank aufbauen und öffnen
        cmd.Connection = Conn
        cmd.CommandText = "SELECT * FROM Rechnungen WHERE TagabNr=0"
        Conn.Open()

        ' Eintraege einlesen:
        reader = cmd.ExecuteReader
        Dim aktZahlart As String
        Dim aktSumme As Double
        Dim bekannt As Boolean
        Dim zahlarten As Long = 1
        Dim Gesamtsumme As Double
        Dim warenkorb As Double

        While reader.Read = True
            bekannt = False
            aktZahlart = reader.Item("Zahlart").ToString
            ' An invoice's amount is its cash part plus its non-cash part.
            aktSumme = CDbl(reader.Item("SummeBar")) + CDbl(reader.Item("SummeUnBar"))


            ' Bisher bekannt?
            For ff = 1 To 200

                ' Because of Option Compare Text, names differing only in case, such as Bar and
                ' BAR, land in the same slot.
                If ZahlartenNamen(ff) IsNot Nothing AndAlso aktZahlart = ZahlartenNamen(ff) Then
                    bekannt = True
                    ZahlartenSummen(ff) += aktSumme
                    Exit For
                End If
            Next

            If Not bekannt Then
                ' Wenn er bisher nicht vorkommt, dann suche einen freien Eintrag
                For ff = 1 To 200
                    ' Slots fill in order, so the first empty slot comes after all used ones and
                    ' the listing keeps first-seen order.
                    If ZahlartenNamen(ff) Is Nothing Then
                        ZahlartenNamen(ff) = aktZahlart
                        ZahlartenSummen(ff) = aktSumme
                        Exit For
                    End If
                Next
            End If
        End While

        reader.Close()

        Conn.Close()

        Gesamtsumme = 0
        Label_Zahlarten.Text = ""
        Label_ZahlartenSummen.Text = ""
        For ff = 1 To 200
            ' Unused slots hold Nothing, which VB compares as equal to an empty string, so they
            ' are skipped here.
            If ZahlartenSummen(ff) <> 0 Or ZahlartenNamen(ff) <> "" Then
                Label_Zahlarten.Text &= ZahlartenNamen(ff) & vbNewLine
                Label_ZahlartenSummen.Text &= FormatNumber(ZahlartenSummen(ff), 2) & " €" & vbNewLine
                Gesamtsumme += ZahlartenSummen(ff)
            End If
        Next

        Label_Gesamtsumme.Text = FormatNumber(Gesamtsumme, 2) & " €"

        ' Grows the form to fit the list: the panel sits 20 px under the names label, and the form
        ' ends 50 px below the panel.
        Label_ZahlartenSummen.Height = Label_Zahlarten.Height
        Panel_Unten.Top = Label_Zahlarten.Top + Label_Zahlarten.Height + 20
        Me.Height = Panel_Unten.Top + Panel_Unten.Height + 50

        ' Table data is reloaded only when the cached open-table count or sum is zero.
        If GlobalOffenetischAnzahl = 0 Or GlobalOffeneTischSummen = 0 Then
            ' Tischdatenbank laden
            LadeTischDatenbank(0)
        End If

        ' Average basket, e.g. 300.00 over 4 invoices gives 75.00; with no invoices it stays 0 and
        ' no division happens.
        If anz > 0 Then
            warenkorb = Gesamtsumme / anz
        End If

        SMSText = "Kasse: " & Programmseriennummer.Prefix5Stellig.ToString
        SMSText &= vbNewLine & "Gesamtumsatz: " & FormatNumber(Gesamtsumme, 2)
        SMSText &= vbNewLine & "Anzahl Rechnungen: " & anz.ToString
        SMSText &= vbNewLine & "Warenkorb Ø: " & FormatNumber(warenkorb, 2)
        SMSText &= vbNewLine & "OffeneTische: " & GlobalOffenetischAnzahl.ToString
        SMSText &= vbNewLine & "Offene Tischsummen: " & FormatNumber(GlobalOffeneTischSummen, 2)


        Label_Infos.Text = anz.ToString & vbNewLine
        Label_Infos.Text &= FormatNumber(warenkorb, 2) & " " & My.Settings.Waehrungskuerzel & vbNewLine
        Label_Infos.Text &= vbNewLine & GlobalOffenetischAnzahl.ToString & vbNewLine
        Label_Infos.Text &= FormatNumber(GlobalOffeneTischSummen, 2) & " " & My.Settings.Waehrungskuerzel & vbNewLine
        Label_Infos.Text &= vbNewLine & Programmseriennummer.Seriennummer & vbNewLine & "noch " & Programmseriennummer.AnzahlVerbleibenderTage.ToString & " Tage"

        Application.UseWaitCursor = False
        Me.Cursor = Cursors.Default

        ' Automatic sending goes through the button handler, so the form also closes after an
        ' automatic send.
        If SendeSMSBericht Then
            Button_SMS_Click(sender, e)
        End If

    End Sub

    Private Sub FRM_BetriebsUebersicht_Click(sender As Object, e As EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub


    Private Sub Panel_Unten_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Unten.Paint

    End Sub

    Private Sub Panel_Unten_Click(sender As Object, e As EventArgs) Handles Panel_Unten.Click
        Close()
    End Sub

    Private Sub Button_SMS_Click(sender As Object, e As EventArgs) Handles Button_SMS.Click
        ' Minimum lengths are the only configuration check, and all three must be met before
        ' anything is sent.
        If My.Settings.SMSAPI.Length < 64 Or My.Settings.SMSAbsender.Length < 3 Or My.Settings.SMSEmpfaenger.Length < 8 Then
            MessageboxSelf("Konfigurieren Sie zuerst den SMS-Versand in den Systemeinstellungen.", "SMS Versand ist nicht konfiguriert!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Whatever text SendeSMS returns is passed to ErrorLog, and the form closes afterwards
            ' in either case.
            Dim ErrorTxt As String = SendeSMS(My.Settings.SMSEmpfaenger, My.Settings.SMSAbsender, SMSText)
            ErrorLog(ErrorTxt, False)
            Close()
        End If
    End Sub

    Private Sub CheckBox_SMSTaeglich_Click(sender As Object, e As EventArgs) Handles CheckBox_SMSTaeglich.Click
        ' Checked already shows the new state here. Ticking the box stores nothing; the time is
        ' saved only when the picker loses focus.
        If CheckBox_SMSTaeglich.Checked = False Then
            ' Unchecking sets the "off" time and writes the setting right away.
            DateTimePicker_SMS.Value = DateTime.Parse("00:00:00")
            My.Settings.SMSBerichtUhrzeit = Format(DateTimePicker_SMS.Value, "HH:mm:ss")
        End If
    End Sub

    Private Sub DateTimePicker_SMS_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker_SMS.ValueChanged
    End Sub

    Private Sub DateTimePicker_SMS_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker_SMS.LostFocus
        ' Uses the same HH:mm:ss form that Load parses and compares against 00:00:00.
        My.Settings.SMSBerichtUhrzeit = Format(DateTimePicker_SMS.Value, "HH:mm:ss")
        SMSSchonEinmalGesendet = False
    End Sub
End Class
