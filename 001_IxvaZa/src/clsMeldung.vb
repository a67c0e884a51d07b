''' <summary>
''' Meldung des Managerfensters (frm_manager.msg); frm_manager legt sie nur an.
''' </summary>
Public Class clsMeldung
End Class
