''' <summary>
''' Groups one inspection's identifier, parents, date and enabled flag with its trace fields and
''' dimensions. The constructor creates both lists empty, sets Enabled to True and sets DimsOOT to
''' 0. The lookup methods scan TraceFields front to back and stop at the first match. DimsOOT is
''' only stored and is never counted from Dimensions here.
''' </summary>
Public Class clsInspection
    Private mInspID, mInspParents As String
    Private mInspDate As Date
    Private mEnabled As Boolean
    Private mTraceFields As List(Of clsTraceField)
    Private mDimensions As List(Of clsDimension)
    Private mDimsOOT As Integer

    Public Sub New()
        mTraceFields = New List(Of clsTraceField)()
        mDimensions = New List(Of clsDimension)()
        mEnabled = True
        mDimsOOT = 0
    End Sub
    ''' <summary>
    ''' Matches Name against the exact text Timestamp. When no field matches it returns the text not
    ''' present, so callers must test for that text rather than for an empty string.
    ''' </summary>
    Function GetTimeStamp() As String
        For Each tf1 As clsTraceField In Me.mTraceFields
            If tf1.Name = "Timestamp" Then
                Return tf1.Value
            End If
        Next
        Return "not present"
    End Function
    ''' <summary>
    ''' Idx picks which member is compared: 0 Name, 1 KField, 2 Value. Returns the matching field
    ''' object itself, so changes to it alter this inspection's list, or Nothing when no field
    ''' matches.
    ''' </summary>
    Function GetTF(TFSearchFor As String, Optional Idx As Integer = 0) As clsTraceField
        For Each tf1 As clsTraceField In Me.mTraceFields
            Dim sFind As String = ""
            Select Case Idx
                Case 0
                    sFind = tf1.Name
                Case 1
                    sFind = tf1.KField
                Case 2
                    sFind = tf1.Value
            End Select
            If sFind = TFSearchFor Then
                Return tf1
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same search as GetTF, but returns the matched Value or an empty string when nothing matches.
    ''' A field whose Value is empty also returns an empty string, so use TFExists or GetTF to tell
    ''' the two apart.
    ''' </summary>
    Function GetTFValue(TFSearchFor As String, Optional Idx As Integer = 0) As String
        For Each tf1 As clsTraceField In Me.mTraceFields
            Dim sFind As String = ""
            Select Case Idx
                Case 0
                    sFind = tf1.Name
                Case 1
                    sFind = tf1.KField
                Case 2
                    sFind = tf1.Value
            End Select
            If sFind = TFSearchFor Then
                Return tf1.Value
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Uses the same Idx choices as GetTF and reports only whether any field matches.
    ''' </summary>
    Function TFExists(Test As String, Optional Idx As Integer = 0) As Boolean
        For Each tf1 As clsTraceField In Me.mTraceFields
            Dim sFind As String = ""
            Select Case Idx
                Case 0
                    sFind = tf1.Name
                Case 1
                    sFind = tf1.KField
                Case 2
                    sFind = tf1.Value
            End Select
            If sFind = Test Then
                Return True
            End If
        Next
        Return False
    End Function

    Property InspId() As String
        Get
            Return mInspID
        End Get
        Set(ByVal value As String)
            mInspID = value
        End Set
    End Property
    Property InspParents() As String
        Get
            Return mInspParents
        End Get
        Set(ByVal value As String)
            mInspParents = value
        End Set
    End Property
    Property InspDate() As Date
        Get
            Return mInspDate
        End Get
        Set(ByVal value As Date)
            mInspDate = value
        End Set
    End Property
    Property Enabled() As Boolean
        Get
            Return mEnabled
        End Get
        Set(ByVal value As Boolean)
            mEnabled = value
        End Set
    End Property
    Property DimsOOT() As Integer
        Get
            Return mDimsOOT
        End Get
        Set(ByVal value As Integer)
            mDimsOOT = value
        End Set
    End Property
    Public Property Dimensions() As List(Of clsDimension)
        Get
            Return mDimensions
        End Get
        Set(ByVal value As List(Of clsDimension))
            mDimensions = value
        End Set
    End Property
    ''' <summary>
    ''' Setting TraceFields to Nothing makes every lookup method throw, since each one iterates the
    ''' list without a check.
    ''' </summary>
    Public Property TraceFields() As List(Of clsTraceField)
        Get
            Return mTraceFields
        End Get
        Set(ByVal value As List(Of clsTraceField))
            mTraceFields = value
        End Set
    End Property
End Class
