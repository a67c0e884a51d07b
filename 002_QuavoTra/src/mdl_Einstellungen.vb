' Mirrors the application's user settings to and from a semicolon-separated text file, one line
' per setting in the form type;name;value, by default named after the station identifier inside
' the data directory. Export writes colors as ARGB integers and all other settings as their
' serialized value, and import resets the settings and then parses each line back by its type
' name. The version check reads the same file only to compare the stored product version with the
' running one. Each routine returns at once when SettingsNichtMehrSpeichern is set.
Option Compare Text
Module mdl_Einstellungen
	Public Sub ExportSettings(ByVal Filename As String)
		If SettingsNichtMehrSpeichern Then Exit Sub
		If Filename = "" Then Filename = IO.Path.Combine(FlexX_Datenverzeichnis, My.Settings.Stationskennung & ".config")
		Dim trennzeichen As String = ";"
		Using sW As New System.IO.StreamWriter(Filename)
			For Each setting As System.Configuration.SettingsPropertyValue In My.Settings.PropertyValues
				' Colors are stored as their ToArgb integer because ImportSettings rebuilds them
				' with Color.FromArgb.
				If setting.Property.PropertyType.ToString = "System.Drawing.Color" Then
					sW.WriteLine(setting.Property.PropertyType.ToString & trennzeichen & setting.Name & trennzeichen & setting.PropertyValue.toargb().ToString)
				Else
					sW.WriteLine(setting.Property.PropertyType.ToString & trennzeichen & setting.Name & trennzeichen & setting.SerializedValue)
				End If
			Next
		End Using
		My.Settings.Save()
	End Sub

    Public Sub ImportSettings(ByVal Filename As String, Optional Datenverzeichnis As String = "")
        If SettingsNichtMehrSpeichern Then Exit Sub
        ' A passed directory overwrites the shared data directory, so later calls use it too.
        If Datenverzeichnis <> "" Then FlexX_Datenverzeichnis = Datenverzeichnis
        If FlexX_Datenverzeichnis = "" Then Exit Sub
        If Filename = "" Then Filename = IO.Path.Combine(FlexX_Datenverzeichnis, My.Settings.Stationskennung & ".config")
        If Not System.IO.File.Exists(Filename) Then
            Exit Sub
        Else
            ' Settings are reset and saved before any line is read, so settings missing from the
            ' file stay at their defaults.
            My.Settings.Reset()
            My.Settings.Save()
        End If
        Dim trennzeichen As String = ";"
        Dim Eigenschaftstyp As String
        ' A malformed line, such as one with too few fields or an unparsable number, only skips
        ' the failing statement, and the loop goes on with the next line.
        On Error Resume Next
        Using sr As New System.IO.StreamReader(Filename)
            Do While sr.Peek > 0
                Dim zeile As String = sr.ReadLine
                Dim Werte As String() = zeile.Split(trennzeichen)
                Eigenschaftstyp = Werte(0)
                ' Types not listed here are silently ignored.
                Select Case Eigenschaftstyp
                    Case "System.Boolean"
                        My.Settings.Item(Werte(1)) = CBool(Werte(2))
                    Case "System.String"
                        My.Settings.Item(Werte(1)) = Werte(2)
                    Case "System.Int32"
                        My.Settings.Item(Werte(1)) = CInt(Werte(2))
                    Case "System.Double"
                        ' Invariant culture makes "1.5" parse as 1.5 regardless of the system
                        ' locale.
                        My.Settings.Item(Werte(1)) = Double.Parse(Werte(2), System.Globalization.CultureInfo.InvariantCulture)
                    Case "System.Drawing.Color"
                        My.Settings.Item(Werte(1)) = Color.FromArgb(CInt(Werte(2)))
                End Select
            Loop
        End Using
        On Error GoTo 0
        My.Settings.Save()
    End Sub

    Public Sub VersionsNummerAusSettingsErmitteln(ByVal Filename As String)
		If SettingsNichtMehrSpeichern Then Exit Sub
		If FlexX_Datenverzeichnis = "" Then Exit Sub
		If Filename = "" Then Filename = IO.Path.Combine(FlexX_Datenverzeichnis, My.Settings.Stationskennung & ".config")
		If Not System.IO.File.Exists(Filename) Then Exit Sub
		' The last ten characters of each version string are parsed as a date, so versions are
		' compared by that date.
		Dim aktuelleversion As String = Strings.Right(My.Settings.ProduktVersion, 10)
		Dim dbVersion As String
		Dim trennzeichen As String = ";"
		Using sr As New System.IO.StreamReader(Filename)
			Do While sr.Peek > 0
				Dim zeile As String = sr.ReadLine
				Dim Werte As String() = zeile.Split(trennzeichen)
				' This guard ensures that index 2 exists, because And evaluates both sides.
				If Werte.Count > 2 Then
					If Werte(0) = "System.String" And Werte(1) = "ProduktVersion" And Strings.Right(Werte(2), 1) <> ")" Then
						dbVersion = Strings.Right(Werte(2), 10)
						Dim d1 As DateTime = DateTime.Parse(aktuelleversion)
						Dim d2 As DateTime = DateTime.Parse(dbVersion)
						' A positive difference means the running version is newer, a negative one
						' logs a downgrade and warns, and an equal date does nothing.
						If d1.Subtract(d2).TotalDays > 0 Then 'aktuelle version ist neuer
							NeueVersionVorhanden = True
							Call SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "UPGRADE von " & dbVersion & " auf " & aktuelleversion, "", 0)
						ElseIf d1.Subtract(d2).TotalDays < 0 Then 'aktuelle version ist älter
							Call SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "DOWNGRADE von " & dbVersion & " auf " & aktuelleversion, "", 0)
							Call MessageboxSelf("Achtung! Sie verwenden oder verwendeten in Ihrem Kassenverbund eine neuere Programmversion. Bitte beenden Sie die Software und führen Sie ein Update durch!", "Versionsrückschritt nicht erlaubt!", MessageBoxButtons.OK, MessageBoxIcon.Error)
						ElseIf d1.Subtract(d2).TotalDays = 0 Then 'gleiche Versionen
						End If
					End If
				End If
			Loop
		End Using
	End Sub
End Module
