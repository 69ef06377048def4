''' <summary>
''' Declares usrI_XML01 with no members or behavior defined here.
''' </summary>
Public Class usrI_XML01

End Class
