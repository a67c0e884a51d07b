Namespace My

    ' Mono's settings provider writes every setting on Save, and one that still holds its default
    ' is written (and exported) empty, so a default text, colour or date would come back empty.
    ' Each setting is given its own value once loaded, so it is written as it is.
    Partial Friend NotInheritable Class MySettings
        Private Sub MySettings_SettingsLoaded(sender As Object, e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            For Each Wert As System.Configuration.SettingsPropertyValue In PropertyValues
                Wert.PropertyValue = Wert.PropertyValue
            Next
        End Sub
    End Class
End Namespace
