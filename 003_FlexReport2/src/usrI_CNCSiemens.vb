''' <summary>
''' Declares a class whose body defines no members or behavior.
''' </summary>
Public Class usrI_CNCSiemens

End Class
