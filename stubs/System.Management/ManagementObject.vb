' Stand-in for the WMI class System.Management.ManagementObject, which throws
' NotImplementedException under Mono. Only what the converter's licence check calls:
' New(path) and Properties(name).Value. The volume serial number of the path's disk is read
' from this machine's /etc/machine-id (its first 8 hex digits), the one fixed id of this machine.
Namespace System.Management
    Public Class ManagementObject
        Private mPath As String

        Public Sub New(ByVal path As String)
            mPath = path
        End Sub

        Public ReadOnly Property Properties As PropertyDataCollection
            Get
                Return New PropertyDataCollection(mPath)
            End Get
        End Property
    End Class

    Public Class PropertyDataCollection
        Private mPath As String

        Friend Sub New(ByVal path As String)
            mPath = path
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As PropertyData
            Get
                If String.Compare(propertyName, "VolumeSerialNumber", StringComparison.OrdinalIgnoreCase) <> 0 Then
                    Throw New ArgumentException("Not found: " & propertyName & " of " & mPath)
                End If
                Return New PropertyData(System.IO.File.ReadAllText("/etc/machine-id").Trim().Substring(0, 8).ToUpperInvariant())
            End Get
        End Property
    End Class

    Public Class PropertyData
        Private mValue As Object

        Friend Sub New(ByVal value As Object)
            mValue = value
        End Sub

        Public ReadOnly Property Value As Object
            Get
                Return mValue
            End Get
        End Property
    End Class
End Namespace
