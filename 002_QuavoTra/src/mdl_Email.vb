Option Compare Text
Module MDL_Email
	''' <summary>
	''' Builds a late-bound Outlook mail and only displays it, so the user still sends it. anhang
	''' needs at least 10 elements; only indexes 1 to 9 are used and index 0 is ignored.
	''' </summary>
	Sub NeueEmailMitOutlookVersenden(an As String, cc As String, bcc As String, betreff As String, inhalt As String, anhang() As String)
		Try
			Dim Outlook As Object
			Dim aktMail As Object
			Outlook = CreateObject("Outlook.application")
			aktMail = Outlook.createitem(0)
			With aktMail
				.Subject = betreff
				.To = an
				.cc = cc
				.bcc = bcc
				' The body is set as HTML, so CRLF line breaks become "<br>".
				If inhalt <> "" Then .HTMLbody = inhalt.Replace(vbCrLf, "<br>")
				For n As Integer = 1 To 9
					' Unlike the SMTP senders, there is no File.Exists check here. A missing
					' attachment also ends in the "Outlook not found" message below.
					If anhang(n) <> "" Then .Attachments.Add(anhang(n))
				Next n
				.display()
			End With
			Outlook = Nothing
			aktMail = Nothing
		Catch ex As Exception
			Call MessageboxSelf("Es scheint kein kompatibler Outlook Mailclient auf Ihrem Computer installiert zu sein.", "Microsoft Outlook nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

    ''' <summary>
    ''' Sends directly over SMTP. With NoMailOutput set, no progress window or message box appears
    ''' and errors end the call silently.
    ''' </summary>
    Sub NeueEmailSenden(an As String, cc As String, bcc As String, betreff As String, inhalt As String, anhang() As String)
        'Method: SSL
        'Port: 465 / 587((q)
        'SSL/TLS DNS name: smtp.ionos.de
        'Benutzername: (Nur die Adresse, nicht das Passwort)
        'Passwort: (Passwort für den Email-Account
        Dim mailServer As String = My.Settings.EmailServer
        Dim port As Integer = My.Settings.EmailPort
        Dim ssl As Boolean = My.Settings.EmailSSL
        Dim mailUser As String = "reports@mailservice.example"
        Dim mailPasswort As String = "<SMTP_PASSWORD>"

        If Not NoMailOutput Then
            Frm_EmailVersandInProgress.Show()
            Frm_EmailVersandInProgress.Label_Titel.Text = "Email wird vorbereitet ..."
            ' DoEvents lets the progress label repaint before the blocking work that follows.
            Application.DoEvents()
        End If

        'Email zusammenstellen
        Dim bldr As New Limilabs.Mail.MailBuilder()
        Dim email As Limilabs.Mail.IMail
        Try
            bldr.From.Add(New Limilabs.Mail.Headers.MailBox("reports@mailservice.example", My.Settings.EmailAbsenderName))
            bldr.ReplyTo.Add(New Limilabs.Mail.Headers.MailBox("noreply@mailservice.example", "Keine Email Antwort moeglich"))

            'Empfängerliste aufbereiten
            Dim ones As String() ' Array für Vario Abfrage
			Dim s As String = an 'Alle Empfänger
			s = Trim(s)
			' Normalising the recipients: " a , b;" becomes "a , b", then "a ; b", then "a;b",
			' giving two mailboxes. Only one trailing ";" is removed, so "a;;" still yields an
			' empty entry, and an empty an yields one empty mailbox.
			If s.EndsWith(";") Then s = Strings.Left(s, s.Length - 1) 'ist am zeilenende immer ein string, dann diesen entfernen
			s = Replace(s, ",", ";", , , vbTextCompare) 'Falls kein ";" sondern , verwendet wurde
			s = Replace(s, " ", "", , , vbTextCompare) 'entfernen von leerzeichen
			ones = s.Split(";") ' Trennen der Empfänger

			For i As Integer = 0 To ones.Count - 1
				bldr.To.Add(New Limilabs.Mail.Headers.MailBox(ones(i), "")) 'addressierung
			Next i

			' Cc and Bcc are parsed only when they are not blank; the To list is always parsed.
			If Trim(cc) <> "" Then
				s = cc 'Alle Empfänger
				s = Trim(s)
				If s.EndsWith(";") Then s = Strings.Left(s, s.Length - 1) 'ist am zeilenende immer ein string, dann diesen entfernen
				s = Replace(s, ",", ";", , , vbTextCompare) 'Falls kein ";" sondern , verwendet wurde
				s = Replace(s, " ", "", , , vbTextCompare) 'entfernen von leerzeichen
				ones = s.Split(";") ' Trennen der Empfänger

				For i As Integer = 0 To ones.Count - 1
					bldr.Cc.Add(New Limilabs.Mail.Headers.MailBox(ones(i), "")) 'addressierung
				Next i
			End If

			If Trim(bcc) <> "" Then
				s = bcc 'Alle Empfänger
				s = Trim(s)
				If s.EndsWith(";") Then s = Strings.Left(s, s.Length - 1) 'ist am zeilenende immer ein string, dann diesen entfernen
				s = Replace(s, ",", ";", , , vbTextCompare) 'Falls kein ";" sondern , verwendet wurde
				s = Replace(s, " ", "", , , vbTextCompare) 'entfernen von leerzeichen
				ones = s.Split(";") ' Trennen der Empfänger

				For i As Integer = 0 To ones.Count - 1
					bldr.Bcc.Add(New Limilabs.Mail.Headers.MailBox(ones(i), "")) 'addressierung
				Next i
			End If

			bldr.Subject = betreff
            ' inhalt must not be Nothing, because Replace is called on it directly.
            bldr.Html = inhalt.Replace(vbCrLf, "<br>")
            If Not NoMailOutput Then
                Frm_EmailVersandInProgress.Label_Titel.Text = "Anhänge werden komprimiert ..."
                Application.DoEvents()
            End If

            'Anhänge zusammenstellen
            For n As Integer = 1 To 9
                If anhang(n) <> "" Then
                    If System.IO.File.Exists(anhang(n)) Then
                        bldr.AddAttachment(anhang(n))
                    End If
                End If
            Next n

            'Email bauen
            email = bldr.Create
        Catch ex As Exception
            ' Any failure while building the message ends the call here, before a connection is
            ' opened.
            If Not NoMailOutput Then
                MessageboxSelf("Fehler beim Versenden der Email " & Err.Number.ToString & ": " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Frm_EmailVersandInProgress.Hide()
            End If
            Exit Sub
        End Try

        If Not NoMailOutput Then
            Frm_EmailVersandInProgress.Label_Titel.Text = "Verbindungsaufbau " & mailServer & ":" & port.ToString
            Application.DoEvents()
        End If

        'Email versenden
        Using smtp As New Limilabs.Client.SMTP.Smtp
            Try
				' Only TLS 1.2 is allowed for the handshake.
				smtp.SSLConfiguration.EnabledSslProtocols = Security.Authentication.SslProtocols.Tls12 'Damit der TLS 1.2 Handshake klappt
                smtp.Connect(mailServer, port, ssl)
				' StartTLS is issued only when the server lists that extension after connecting.
				If smtp.SupportedExtensions().Contains(Global.Limilabs.Client.SMTP.SmtpExtension.StartTLS) Then smtp.StartTLS()
				smtp.UseBestLogin(mailUser, mailPasswort)
                Dim result As Limilabs.Client.SMTP.ISendMessageResult = smtp.SendMessage(email)
                smtp.Close()
                If Not NoMailOutput Then
                    Frm_EmailVersandInProgress.Label_Titel.Text = "Email erfolgreich versendet!"
                    If frm_SystemSetup.Visible Then frm_SystemSetup.Label_EmailSendeStatus.Text = "Email erfolgreich versendet!"
                    Application.DoEvents()
                    Warte(0.5)
                End If

            Catch ex As Exception
                If Not NoMailOutput Then
                    If frm_SystemSetup.Visible Then frm_SystemSetup.Label_EmailSendeStatus.Text = "Fehler beim Email-Versand!"
                    MessageboxSelf("Fehler beim Versenden der Email " & Err.Number.ToString & ": " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                ' Closes the connection on the error path as well; the Using block still disposes
                ' the client afterwards.
                smtp.Close()
                If Not NoMailOutput Then
                    Frm_EmailVersandInProgress.Label_Titel.Text = "Fehler beim Email-Versand!"
                    Application.DoEvents()
                    Warte(2)
                End If
            End Try
        End Using
        If Not NoMailOutput Then Frm_EmailVersandInProgress.Hide()
    End Sub

    ''' <summary>
    ''' Exports the report as a PDF into the "temp" folder, optionally adds a CSV, and then sends
    ''' the mail the same way as NeueEmailSenden. This version always shows the progress window and
    ''' error messages. anhang(10) has indexes 0 to 10, and only 1 to 9 are sent.
    ''' </summary>
    Sub Emailversand(ReportInhalt As IDEALSoftware.VpeProfessional.VpeControl, Empfaenger As String, Optional OhneAnhang As Boolean = False, Optional CC As String = "", Optional BCC As String = "", Optional Subject As String = "TorleVia FlexX Email", Optional Body As String = "Hallo,<br /><br />Anbei die gewünschte Datei.<br>", Optional AnhangName As String = "Dokument")

		'method: SSL
		'port: 465 / 587((q)
		'SSL/TLS DNS name: smtp.ionos.de
		'Benutzername: (Nur die Adresse, nicht das Passwort)
		'Passwort: (Passwort für den Email-Account
		Dim mailServer As String = My.Settings.EmailServer
		Dim port As Integer = My.Settings.EmailPort
		Dim ssl As Boolean = My.Settings.EmailSSL
		Dim mailUser As String = "reports@mailservice.example"
		Dim mailPasswort As String = "<SMTP_PASSWORD>"

		'Anhänge zuweisen
		Dim anhang(10) As String 'AnhangVariable deklarieren
		Dim csvFile As String 'Für den CSV Anhang
		Dim pdfFile As String 'Für den PDF Anhang

		'Pdf Anhang bereitstellen
		pdfFile = IO.Path.Combine(My.Settings.FlexX_Datenverzeichnis, "Temp", AnhangName & ".pdf")
		If Not OhneAnhang Then ReportInhalt.WriteDoc(pdfFile) 'Export PDF
		' The PDF is attached only when OhneAnhang is False and the file exists afterwards. With
		' OhneAnhang set, an older PDF of the same name is not attached.
		If Not OhneAnhang And IO.File.Exists(pdfFile) Then anhang(1) = pdfFile 'Wenn Datei nicht OhneAnhang gleich false ist, pdf anhänglich

		'CSV Anhang bereitstellen
		csvFile = IO.Path.Combine(My.Settings.FlexX_Datenverzeichnis, "PDF", AnhangName & ".csv")
		If My.Settings.EmailCSV And IO.File.Exists(csvFile) Then
			If anhang(1) = "" Then
				anhang(1) = csvFile
			Else
				anhang(2) = csvFile
			End If
		End If

		Frm_EmailVersandInProgress.Show()
		Frm_EmailVersandInProgress.Label_Titel.Text = "Email wird vorbereitet ..."
		Application.DoEvents()
		'Email zusammenstellen
		Dim bldr As New Limilabs.Mail.MailBuilder()
		Dim email As Limilabs.Mail.IMail
		Try
			bldr.From.Add(New Limilabs.Mail.Headers.MailBox("reports@mailservice.example", My.Settings.EmailAbsenderName))
			bldr.ReplyTo.Add(New Limilabs.Mail.Headers.MailBox("noreply@mailservice.example", "Keine Email Antwort moeglich"))

			'Empfängerliste aufbereiten
			Dim ones As String() ' Array für Vario Abfrage
			Dim s As String = Empfaenger 'Alle Empfänger
			s = Trim(s)
			If s.EndsWith(";") Then s = Strings.Left(s, s.Length - 1) 'ist am zeilenende immer ein string, dann diesen entfernen
			s = Replace(s, ",", ";", , , vbTextCompare) 'Falls kein ";" sondern , verwendet wurde
			s = Replace(s, " ", "", , , vbTextCompare) 'entfernen von leerzeichen
			ones = s.Split(";") ' Trennen der Empfänger

			For i As Integer = 0 To ones.Count - 1
				bldr.To.Add(New Limilabs.Mail.Headers.MailBox(ones(i), "")) 'addressierung
			Next i

			' The same normalisation as the To list applies, so a trailing ";" or a comma
			' separator is accepted here too.
			If Trim(CC) <> "" Then
				s = CC 'Alle/r CC Empfänger
				s = Trim(s)
				If s.EndsWith(";") Then s = Strings.Left(s, s.Length - 1) 'ist am zeilenende immer ein string, dann diesen entfernen
				s = Replace(s, ",", ";", , , vbTextCompare) 'Falls kein ";" sondern , verwendet wurde
				s = Replace(s, " ", "", , , vbTextCompare) 'entfernen von leerzeichen
				ones = s.Split(";") ' Trennen der Empfänger

				For i As Integer = 0 To ones.Count - 1
					bldr.Cc.Add(New Limilabs.Mail.Headers.MailBox(ones(i), "")) 'addressierung
				Next i
			End If

			If Trim(BCC) <> "" Then
				s = BCC 'Alle/r BCC Empfänger
				s = Trim(s)
				If s.EndsWith(";") Then s = Strings.Left(s, s.Length - 1) 'ist am zeilenende immer ein string, dann diesen entfernen
				s = Replace(s, ",", ";", , , vbTextCompare) 'Falls kein ";" sondern , verwendet wurde
				s = Replace(s, " ", "", , , vbTextCompare) 'entfernen von leerzeichen
				ones = s.Split(";") ' Trennen der Empfänger

				For i As Integer = 0 To ones.Count - 1
					bldr.Bcc.Add(New Limilabs.Mail.Headers.MailBox(ones(i), "")) 'addressierung
				Next i
			End If

			bldr.Subject = Subject
			bldr.Html = Body.Replace(vbCrLf, "<br>")
			Frm_EmailVersandInProgress.Label_Titel.Text = "Anhänge werden komprimiert ..."
			Application.DoEvents()

			'Anhänge zusammenstellen
			For n As Integer = 1 To 9
				If anhang(n) <> "" Then
					If System.IO.File.Exists(anhang(n)) Then
						bldr.AddAttachment(anhang(n))
					End If
				End If
			Next n

			'Email bauen
			email = bldr.Create
		Catch ex As Exception
			MessageboxSelf("Fehler beim Versenden der Email " & Err.Number.ToString & ": " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Frm_EmailVersandInProgress.Hide()
			Exit Sub
		End Try
		Frm_EmailVersandInProgress.Label_Titel.Text = "Verbindungsaufbau " & mailServer & ":" & port.ToString
		Application.DoEvents()

		'Email versenden
		Using smtp As New Limilabs.Client.SMTP.Smtp
			Try
				' Only TLS 1.2 is allowed for the handshake.
				smtp.SSLConfiguration.EnabledSslProtocols = Security.Authentication.SslProtocols.Tls12 'Damit der TLS 1.2 Handshake klappt
				smtp.Connect(mailServer, port, ssl)
				If smtp.SupportedExtensions().Contains(Global.Limilabs.Client.SMTP.SmtpExtension.StartTLS) Then smtp.StartTLS()
				Frm_EmailVersandInProgress.Label_Titel.Text = "Login Mailserver ... "
				Application.DoEvents()
				smtp.UseBestLogin(mailUser, mailPasswort)
				' Shows the raw Empfaenger string as passed in, not the normalised list.
				Frm_EmailVersandInProgress.Label_Titel.Text = "Versende Email an " & Empfaenger & "... "
				Application.DoEvents()
				Dim result As Limilabs.Client.SMTP.ISendMessageResult = smtp.SendMessage(email)
				Frm_EmailVersandInProgress.Label_Titel.Text = "Email erfolgreich versendet."
				smtp.Close()
				Application.DoEvents()
				Warte(0.5)
				If frm_SystemSetup.Visible Then
					frm_SystemSetup.Label_EmailSendeStatus.Text = "Email erfolgreich versendet!"
				End If
			Catch ex As Exception
				If frm_SystemSetup.Visible Then
					frm_SystemSetup.Label_EmailSendeStatus.Text = "Fehler beim Email-Versand!"
				End If
				MessageboxSelf("Fehler beim Versenden der Email " & Err.Number.ToString & ": " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				' Closes the connection on the error path as well; the Using block still disposes
				' the client afterwards.
				smtp.Close()
				Application.DoEvents()
				Warte(2)
			End Try
		End Using
		Frm_EmailVersandInProgress.Hide()
	End Sub
End Module
