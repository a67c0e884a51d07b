Imports IxvaZa

' 001 (Handheld): Aufteilen der Antworten des PDA-Servers der Kasse.
Public Class IxvaZaProtokollTests
    ''' <summary>
    ''' Checks how a server reply is split into fields, then how its DATA field is read into the
    ''' operator's rights.
    ''' </summary>
    <Fact>
    Public Sub AnmeldeAntwortWirdAufgeteilt()
        ' The operator record as XML, with one element per field; it contains no "|", so it
        ' survives the split as one DATA value.
        Dim xml = "<BedienerStructure><Name>Anna</Name><Benutzer_ID>3</Benutzer_ID><gesperrt>false</gesperrt><ManagerRecht>true</ManagerRecht><StornoRecht>true</StornoRecht><PreisAenderungsRecht>false</PreisAenderungsRecht><AlleTischnummernRecht>true</AlleTischnummernRecht><Revierzwang>false</Revierzwang><RevierzwangVonTisch>0</RevierzwangVonTisch><RevierzwangBisTisch>0</RevierzwangBisTisch><Sonderberechtigung1>false</Sonderberechtigung1><Sonderberechtigung2>false</Sonderberechtigung2><Sonderberechtigung3>false</Sonderberechtigung3><SofortstornoVerbieten>true</SofortstornoVerbieten></BedienerStructure>"
        ' A reply is framed by "#" at both ends, with "|" between KEY=VALUE fields; with no ERROR
        ' field, Fehlermeldung comes back empty.
        mdl_AllgemeineFunktionen.EmpfangeneDatenAufteilen("#USER=3|USERNAME=Anna|DATA=" & xml & "|#")
        Assert.Equal(3, mdl_Hauptmodul.Empfangsdaten.USER)
        Assert.Equal("Anna", mdl_Hauptmodul.Empfangsdaten.USERNAME)
        Assert.Equal("", mdl_Hauptmodul.Empfangsdaten.Fehlermeldung)
        ' DATA is parsed in a second step, which fills the shared PDABediener.
        mdl_AllgemeineFunktionen.HoleBedienerInfosAusXMLDaten(mdl_Hauptmodul.Empfangsdaten.DATA)
        Assert.True(mdl_Hauptmodul.PDABediener.ManagerRecht)
        Assert.Equal(3, mdl_Hauptmodul.PDABediener.Benutzer_ID)
        Assert.True(mdl_Hauptmodul.PDABediener.SofortstornoVerbieten)

        ' A reply holding only ERROR fills Fehlermeldung in the same shared Empfangsdaten the
        ' login reply used.
        mdl_AllgemeineFunktionen.EmpfangeneDatenAufteilen("#ERROR=Tisch gesperrt|#")
        Assert.Equal("Tisch gesperrt", mdl_Hauptmodul.Empfangsdaten.Fehlermeldung)
    End Sub
End Class
