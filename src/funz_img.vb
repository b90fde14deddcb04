''' <summary>
''' Image helper created by Fr_Home.stampa_avanza; nothing calls a member of it.
''' </summary>
Public Class funz_img
End Class
