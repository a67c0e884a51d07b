' Shows the license status at startup and lets the user continue, check for an extension, order a
' license or change the license number. The load handler reads the remaining days, the dongle
' serial numbers and the prefix from Programmseriennummer, then applies its rules in order, so
' later blocks override the texts set by earlier ones. Each button ends the process outright once
' the license is more than 50 days past expiry; otherwise it just closes the form.
Imports System.Windows
Imports System.Drawing
Imports System.Math
Imports System.Windows.Forms
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Web

Public Class FRM_Lizenzlaufzeit
    Private Sub Button_Start_Click(sender As Object, e As EventArgs) Handles Button_Start.Click

        ' End stops the whole application at once, without closing forms normally, so the user
        ' cannot continue past this dialog.
        If Programmseriennummer.AnzahlVerbleibenderTage < -50 Then
            End
        End If

        Me.Close()

    End Sub

    Private Sub Button_VerlaengerungPruefen_Click(sender As Object, e As EventArgs) Handles Button_VerlaengerungPruefen.Click

        Button_VerlaengerungPruefen.Text = "Verbindung zum Lizenzserver wird hergestellt ..."
        ' Lets the button repaint its new text before PruefeDongle blocks the UI thread.
        Windows.Forms.Application.DoEvents()

        SchonEinmal = False
        ' JetztVerlaengern is True only while PruefeDongle runs and is reset right after, so later
        ' calls see False again.
        JetztVerlaengern = True
        PruefeDongle()
        JetztVerlaengern = False

        ' The day count is checked again after PruefeDongle, which may have changed it.
        If Programmseriennummer.AnzahlVerbleibenderTage < -50 Then
            End
        End If

        Me.Close()

    End Sub

    Private Sub Button_Bestellen_Click(sender As Object, e As EventArgs) Handles Button_Bestellen.Click
        Process.Start("https://www.vendor.example/haendler.asp")

        If Programmseriennummer.AnzahlVerbleibenderTage < -50 Then
            End
        End If

        Me.Close()
    End Sub

    Private Sub FRM_Lizenzlaufzeit_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        If Programmseriennummer.AnzahlVerbleibenderTage < 0 Then
            ' Replace strips the sign for display, so -12 appears as "12 Tagen".
            Label_Titel.Text = "Ihre Lizenz ist vor " & Programmseriennummer.AnzahlVerbleibenderTage.ToString.Replace("-", "") & " Tagen abgelaufen!"
            Label_Titel.ForeColor = Color.Red
            Button_VerlaengerungPruefen.Visible = False
        Else
            Label_Titel.Text = "Ihre Nutzungslizenz läuft in " & Programmseriennummer.AnzahlVerbleibenderTage.ToString.Replace("-", "") & " Tagen ab!"
            Button_VerlaengerungPruefen.Visible = True
        End If

        ' This runs after the expiry texts, so a serial mismatch replaces the title even for a
        ' valid license.
        If Not Programmseriennummer.DongleSeriennummerAusHardware = Programmseriennummer.DongleSeriennummer Then
            Label_Titel.Text = "Richtiges Lizenzmodul nicht gefunden!"
            Label_Titel.ForeColor = Color.Red
            Label2_Subtext.Text = "Möglicherweise ist kein Lizenzmodul angesteckt oder die falsche Lizenznummer eingegeben worden. Prüfen Sie das Lizenzmodul und geben Sie die passende Lizenznummer mit 'Lizenznummer ändern' ein."
            Button_Bestellen.Text = " Lizenz bestellen"
            Button_VerlaengerungPruefen.Enabled = False
            Button_Start.Text = "TorleVia FlexX PRO DEMO starten"
            Label3_bestellen.Text = vbNewLine & "Aktuell hinterlegte Lizenznummer:"
            PictureBox_Lizenzmodul.Visible = True
        End If

        Label_Lizenznummer.Text = Programmseriennummer.Seriennummer

        If Programmseriennummer.AnzahlVerbleibenderTage < -50 Then
            Button_Start.Text = "TorleVia FlexX PRO beenden"
            PictureBox_Check.Image = My.Resources.achtung


        End If

        ' The bands are open ranges. For example, -40 falls here, while -30 falls into the band
        ' below because -30 > -31.
        If Programmseriennummer.AnzahlVerbleibenderTage < -30 And Programmseriennummer.AnzahlVerbleibenderTage > -50 Then
            Label49.ForeColor = Color.Red
            Label49Text.ForeColor = Color.Red
            Label49Text.ForeColor = Color.Red
            PictureBox_Check.Image = My.Resources.achtung
            Button_Start.Text = "TorleVia FlexX PRO DEMO starten"


        End If

        If Programmseriennummer.AnzahlVerbleibenderTage > -31 And Programmseriennummer.AnzahlVerbleibenderTage < 0 Then


            Label30.ForeColor = Color.Red
            Label30Text.ForeColor = Color.Red

        End If


        ' This block runs last, so its texts and colours override every earlier status branch.
        If Programmseriennummer.Prefix5Stellig = 11111 Then

            'Demoversion
            Button_Bestellen.Text = " Lizenz bestellen"
            Button_VerlaengerungPruefen.Enabled = False
            Button_Start.Text = "TorleVia FlexX PRO DEMO starten"
            Label3_bestellen.Visible = False
            Label_Lizenznummer.Visible = False
            Label_Titel.Text = "Glückwunsch zur TorleVia FlexX PRO Demo!"
            Label2_Subtext.Text = "Sie können TorleVia FlexX PRO mit der Demoversion ausgiebig und zeitlich unlimitiert testen. Haben Sie bereits eine Lizenz erworben oder versehentlich die Lizenznummer aus dem System entfernt, dann geben Sie bitte die zum Lizenzmodul passende Lizenznummer mit 'Lizenznummer ändern' ein."
            Label49.Text = "Demoversion"
            Label49.ForeColor = Color.Red
            Label49Text.Text = "DEMO wird auf den Rechnungen angedruckt und Endsummen durchgestrichen." & vbNewLine & vbNewLine & "Berichte Endsummen werden verfälscht." & vbNewLine & vbNewLine & "Einige Funktionen eingeschränkt."
            Label49Text.ForeColor = Color.Red
            PictureBox_Lizenzmodul.Visible = False

        End If


    End Sub

    Private Sub Button_Aendern_Click(sender As Object, e As EventArgs) Handles Button_Aendern.Click

        frm_SeriennummerEingabe.ShowDialog()
        ' End terminates immediately, so the settings entered in the dialog are saved explicitly
        ' first.
        My.Settings.Save()

        End

        Me.Close()
    End Sub

  
End Class
