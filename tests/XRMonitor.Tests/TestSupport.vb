''' <summary>
''' Helpers of the trend monitor tests.
''' </summary>
Public Module TestSupport
    ''' <summary>
    ''' A message box would block the test: this timer closes it, and the test fails on what
    ''' follows.
    ''' </summary>
    Public Function MessageBoxCloser() As Timer
        Dim closer As New Timer With {.Interval = 500}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                        If f.GetType.Name.Contains("MessageBox") Then f.Close()
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function
End Module
