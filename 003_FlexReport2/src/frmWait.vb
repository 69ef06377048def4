''' <summary>Modeless "please wait" window, shown while an import runs on the UI thread.</summary>
Public Class frmWait
End Class
