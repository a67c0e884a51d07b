''' <summary>
''' Declares the form class, adding no handlers, fields or logic.
''' </summary>
Public Class FRM_DateiExportFortschritt

End Class
