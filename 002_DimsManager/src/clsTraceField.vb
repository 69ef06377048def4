''' <summary>
''' Holds one trace field as three independent strings, Name, KField and Value, each starting as
''' Nothing. clsInspection searches its list of these by whichever of the three its Idx argument
''' selects.
''' </summary>
Public Class clsTraceField
    Private mName As String
    Private mKField As String
    Private mValue As String
    Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Property KField() As String
        Get
            Return mKField
        End Get
        Set(ByVal value As String)
            mKField = value
        End Set
    End Property
    Property Value() As String
        Get
            Return mValue
        End Get
        Set(ByVal value As String)
            mValue = value
        End Set
    End Property
End Class
