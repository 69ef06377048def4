' Stand-in for the Json.Net NuGet library, which the package registry here does not serve.
' Only the member that the library calls; the work is handed on to Newtonsoft.Json.
Namespace Json.Net
    Public NotInheritable Class JsonNet
        Private Sub New()
        End Sub

        Public Shared Function Serialize(ByVal obj As Object, Optional ByVal converters As Object = Nothing) As String
            Return Newtonsoft.Json.JsonConvert.SerializeObject(obj)
        End Function
    End Class
End Namespace
