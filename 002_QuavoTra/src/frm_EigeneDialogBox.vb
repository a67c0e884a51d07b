''' <summary>
''' Hinweis, den PruefeDongle bei einzelnen Seriennummern vor der Lizenzprüfung zeigt; die Prüfung läuft danach unverändert weiter.
''' </summary>
Public Class frm_EigeneDialogBox

End Class
