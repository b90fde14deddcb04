''' <summary>
''' Connection holder of Fr_Home.con; nothing reads a member of it.
''' </summary>
Public Class sw_con
End Class
