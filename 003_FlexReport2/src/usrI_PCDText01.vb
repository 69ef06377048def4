''' <summary>
''' User control class whose body declares no members or handlers.
''' </summary>
Public Class usrI_PCDText01

End Class
