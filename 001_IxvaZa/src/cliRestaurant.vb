''' <summary>
''' Restaurant der Restaurantliste in frm_manager.
''' </summary>
Public Class cliRestaurant
End Class
