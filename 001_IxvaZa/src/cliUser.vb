''' <summary>
''' Benutzer im Ereignis Zimmernummervalidierung von frm_manager.
''' </summary>
Public Class cliUser
End Class
