Imports System.Threading
Imports IxvaZa

' 001 (Handheld): Bedienung wie ein Kellner, Fenster für Fenster. Eine Bedienung läuft auf einem eigenen UI-Thread;
' ein Zeitgeber arbeitet die Schritte ab, auch während modaler Dialoge (ShowDialog, MsgBox).
Friend Class Bedienung
    Private ReadOnly Schritte As New List(Of KeyValuePair(Of Func(Of Boolean), Action))
    Public Meldungen As New List(Of String)

    ' Wartet, bis die Bedingung gilt, und führt dann die Aktion aus
    Public Function Dann(bedingung As Func(Of Boolean), Optional aktion As Action = Nothing) As Bedienung
        Schritte.Add(New KeyValuePair(Of Func(Of Boolean), Action)(bedingung, If(aktion, Sub()
                                                                                            End Sub)))
        Return Me
    End Function

    Public Function Klick(fenster As String, knopf As String) As Bedienung
        Return Dann(Function() Bereit(fenster, knopf), Sub() CType(Element(fenster, knopf), Button).PerformClick())
    End Function

    Public Function Tippe(fenster As String, feld As String, text As String) As Bedienung
        Return Dann(Function() Bereit(fenster, feld), Sub() Element(fenster, feld).Text = text)
    End Function

    ' Schließt die nächste Meldung (MsgBox) mit der Antwort und merkt sich ihren Text
    Public Function Meldung(Optional antwort As DialogResult = DialogResult.OK) As Bedienung
        Return Dann(Function() MeldungsFenster() IsNot Nothing, Sub()
                                                                     Dim f = MeldungsFenster()
                                                                     Meldungen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                                                     f.DialogResult = antwort
                                                                 End Sub)
    End Function

    Public Shared Function Fenster(name As String) As Form
        For Each f As Form In Application.OpenForms
            If f.Name = name AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    Public Shared Function Element(fenster As String, name As String) As Control
        Return Bedienung.Fenster(fenster).Controls.Find(name, True)(0)
    End Function

    Public Shared Function Bereit(fenster As String, name As String) As Boolean
        Dim f = Bedienung.Fenster(fenster)
        Return f IsNot Nothing AndAlso f.Enabled AndAlso f.Controls.Find(name, True)(0).Enabled AndAlso MeldungsFenster() Is Nothing
    End Function

    Public Shared Function MeldungsFenster() As Form
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    ' Öffnet das Startfenster des Handgeräts und arbeitet die Schritte ab; am Ende werden alle Fenster geschlossen.
    ' Jede Aktion läuft über BeginInvoke, damit der Zeitgeber auch in einem Dialog, den sie öffnet, weiter tickt.
    Public Sub Ausfuehren(Optional sekunden As Integer = 120)
        Dim fehler As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim i = 0
                                Dim begonnen = True
                                Dim ende = Date.Now.AddSeconds(sekunden)
                                Dim uhr As New System.Windows.Forms.Timer With {.Interval = 100}
                                Dim helfer As New Control
                                Dim griff = helfer.Handle
                                Dim Merke = Sub(ex As Exception)
                                                If fehler Is Nothing Then fehler = ex
                                            End Sub
                                AddHandler Application.ThreadException, Sub(s, e) Merke(e.Exception)
                                AddHandler uhr.Tick, Sub()
                                                         If Not begonnen Then Return
                                                         Try
                                                             If Date.Now > ende Then Merke(New TimeoutException("Schritt " & i & " kam nicht an die Reihe"))
                                                             If fehler Is Nothing AndAlso i < Schritte.Count Then
                                                                 If Not Schritte(i).Key.Invoke() Then Return
                                                                 Dim aktion = Schritte(i).Value
                                                                 i += 1
                                                                 begonnen = False
                                                                 helfer.BeginInvoke(New Action(Sub()
                                                                                                   begonnen = True
                                                                                                   Try
                                                                                                       aktion.Invoke()
                                                                                                   Catch ex As Exception
                                                                                                       Merke(ex)
                                                                                                   End Try
                                                                                               End Sub))
                                                                 Return
                                                             End If
                                                         Catch ex As Exception
                                                             Merke(ex)
                                                         End Try
                                                         ' Zum Schluss alle Fenster schließen (das oberste zuerst) und den UI-Thread beenden
                                                         uhr.Stop()
                                                         helfer.BeginInvoke(New Action(Sub()
                                                                                           For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
                                                                                               If f.GetType().Name = "MessageBoxForm" Then
                                                                                                   f.DialogResult = DialogResult.OK
                                                                                               Else
                                                                                                   f.Close()
                                                                                               End If
                                                                                           Next
                                                                                           Application.ExitThread()
                                                                                       End Sub))
                                                     End Sub
                                uhr.Start()
                                IxvaZa.My.MyProject.Forms.frm_Hauptform.Show()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If fehler IsNot Nothing Then Throw New Exception("Bedienung fehlgeschlagen: " & fehler.ToString, fehler)
    End Sub
End Class

Public Class IxvaZaTests
    ' Die Geräteeinstellungen liegen neben IxvaZa.exe; jeder Test beginnt mit eigenen Einstellungen
    Friend Shared Sub Einstellungen(port As Integer, Optional verbindeAutomatisch As Boolean = False)
        mdl_Hauptmodul.LadeSettings()
        mdl_Hauptmodul.ProgrammSettings.Serveradresse = "127.0.0.1"
        mdl_Hauptmodul.ProgrammSettings.Portnummer = port
        mdl_Hauptmodul.ProgrammSettings.GeraeteID = "DEVICE01"
        mdl_Hauptmodul.ProgrammSettings.VerbindeAutomatisch = verbindeAutomatisch
        mdl_Hauptmodul.ProgrammSettings.ArtDerTischAnsicht = 1
        mdl_Hauptmodul.SpeichereSettings()
    End Sub

    Friend Shared Function FreierPort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    <Fact>
    Public Sub Start_ZeigtAnmeldemaskeMitGeraetedaten()
        Einstellungen(FreierPort())
        Dim version = "", geraet = ""
        Dim b As New Bedienung
        b.Dann(Function() Bedienung.Fenster("frm_Hauptform") IsNot Nothing, Sub()
                                                                                  version = Bedienung.Element("frm_Hauptform", "lbl_Version").Text
                                                                                  geraet = Bedienung.Element("frm_Hauptform", "lbl_GeraeteID").Text
                                                                              End Sub)
        b.Ausfuehren()
        Assert.Equal("Release 24.05.2022 (Rev.006)", version)
        Assert.Contains("GeräteID: DEVICE01", geraet)
        Assert.Contains("HardwareID: " & mdl_Hauptmodul.DeviceHardwareID, geraet)
        Assert.Contains("Server IP: 127.0.0.1:", geraet)
        Assert.Contains("Akkustand: 100%", geraet)
    End Sub

    <Fact>
    Public Sub Setup_SpeichertEinstellungenNebenDemProgramm()
        Einstellungen(FreierPort())
        Dim port = FreierPort()
        Dim status = ""
        Dim b As New Bedienung
        b.Klick("frm_Hauptform", "btn_setup") _
         .Tippe("frm_Setup", "TextBox_Servername", "127.0.0.1") _
         .Tippe("frm_Setup", "TextBox_Portnummer", port.ToString) _
         .Tippe("frm_Setup", "ComboBox_DeviceID", "DEVICE03") _
         .Dann(Function() Bereit("frm_Setup"), Sub() CType(Bedienung.Element("frm_Setup", "CheckBox_verbindeautomatisch"), CheckBox).Checked = True) _
         .Klick("frm_Setup", "btn_Test") _
         .Dann(Function() Bereit("frm_Setup"), Sub() status = Bedienung.Element("frm_Setup", "lbl_status").Text) _
         .Klick("frm_Setup", "btn_beenden")
        b.Ausfuehren()
        ' Niemand lauscht am Port: die Einstellungen sind gespeichert, der Test meldet die Kasse als nicht erreichbar
        Assert.Contains("Kasse ist nicht erreichbar", status)
        Dim datei = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frm_Hauptform).Assembly.Location), "IxvaZa.einstellungen"))
        Assert.Contains("GeraeteID=DEVICE03", datei)
        Assert.Contains("Portnummer=" & port, datei)
        Assert.Contains("VerbindeAutomatisch=True", datei)
        mdl_Hauptmodul.LadeSettings()
        Assert.Equal("DEVICE03", mdl_Hauptmodul.ProgrammSettings.GeraeteID)
        Assert.Equal(port, mdl_Hauptmodul.ProgrammSettings.Portnummer)
    End Sub

    Private Shared Function Bereit(fenster As String) As Boolean
        Dim f = Bedienung.Fenster(fenster)
        Return f IsNot Nothing AndAlso f.Enabled AndAlso Bedienung.MeldungsFenster() Is Nothing
    End Function
End Class
