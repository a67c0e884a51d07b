Imports QuavoTra

' Erster Start: der Datenordner-Dialog, wie Sub main ihn zeigt (frm_Datenverzeichnis.ShowDialog).
Public Class StartTests
    <Fact>
    Public Sub Datenordner_wird_mit_Trennzeichen_uebernommen()
        ' Kasse.Starte runs before the dialog is built, so the dialog reads and writes a started
        ' program state, including Kasse.Einstellungen.
        Kasse.Starte()
        ' The fresh name under the temp path does not exist yet, so Directory.Exists afterwards
        ' shows that accepting the dialog created the folder.
        Dim neu = Path.Combine(Path.GetTempPath(), "datenordner_" & Guid.NewGuid.ToString("N"))
        Try
            ' The answer is registered before ShowDialog, because ShowDialog blocks until the form
            ' closes.
            Dialoge.Beantworte("frm_Datenverzeichnis", Sub(f)
                                                           CType(f, frm_Datenverzeichnis).TextBox_Datenordner.Text = neu
                                                           CType(f, frm_Datenverzeichnis).btn_uebernehmen.PerformClick()
                                                       End Sub)
            Using dialog As New frm_Datenverzeichnis
                dialog.ShowDialog()
            End Using
            ' The stored folder ends in a separator, e.g. ".../datenordner_ab12" becomes
            ' ".../datenordner_ab12/".
            Assert.Equal(neu & Path.DirectorySeparatorChar, FlexX_Datenverzeichnis)
            Assert.Equal(FlexX_Datenverzeichnis, Kasse.Einstellungen.FlexX_Datenverzeichnis)
            Assert.True(Directory.Exists(neu))
        Finally
            ' Points the global folder back at Kasse.Daten and saves, so later tests see the
            ' original data folder.
            FlexX_Datenverzeichnis = Kasse.Daten
            Kasse.Einstellungen.FlexX_Datenverzeichnis = Kasse.Daten
            Kasse.Einstellungen.Save()
        End Try
    End Sub
End Class
