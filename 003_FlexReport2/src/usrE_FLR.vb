''' <summary>
''' Declares usrE_FLR with an empty body, so this code adds no fields, methods or event handlers to
''' it.
''' </summary>
Public Class usrE_FLR

End Class
