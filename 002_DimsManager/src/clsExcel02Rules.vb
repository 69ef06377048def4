''' <summary>
''' Holds layout settings for a report: two header texts and image paths, a grid of header cells, a
''' list of content column keys, decimal and rounding options, and switches for single and
''' cumulative output. A new instance has empty lists and zero, Nothing or False settings. Init
''' fills in the defaults and must run before GetHeaderV or SetHeaderV, which index the header list
''' as rows of four cells. Clear empties both lists without touching the other settings.
''' </summary>
Public Class clsExcel02Rules
    Private mVersion As Integer
    Private mImg1Path As String
    Private mImg2Path As String
    Private mHeader1 As String
    Private mHeader2 As String
    Private mHeaderRows As Integer
    ''' <summary>
    ''' mHeaderV is a flat list read as rows of four cells at index row * 4 + column. Init sizes it
    ''' to 24 entries, which is six rows.
    ''' </summary>
    Private mHeaderV As List(Of String) = New List(Of String)
    Private mContentCols As Integer
    ''' <summary>
    ''' mContentV holds one key per content column. Init keeps ContentCols equal to its count, but
    ''' the setters do not.
    ''' </summary>
    Private mContentV As List(Of String) = New List(Of String)
    Private mDecimals As Integer
    Private mTFNameSummaryHeader As String
    Private mCreateSingle As Boolean
    Private mCreateCumulative As Boolean
    Private mCumulativeStyle As Integer
    Private mCumulativeValuesType As Integer
    Private mCumulativeColor As Integer
    Private mRoundNumbers As Boolean
    Private mNameOnSameLine_Single As Boolean
    Private mIgnoreComments_Single As Boolean
    Private mOverwrite_Single As Boolean


    ''' <summary>
    ''' Init reuses the existing list objects through Clear. Any list previously returned by HeaderV
    ''' or ContentV, or assigned through their setters, is therefore emptied and refilled in place.
    ''' Calling Init again restores every default.
    ''' </summary>
    Public Sub Init()
        Me.mVersion = 3
        Me.mImg1Path = ""
        Me.mImg2Path = ""
        Me.mHeader1 = "Inspection Report"
        Me.mHeader2 = "Quality department"
        mHeaderV.Clear()
        ' Blank cells are added first because assigning by index to an empty List throws. The
        ' indexed writes below need these 24 slots to exist.
        For i = 0 To 23
            mHeaderV.Add("")
        Next

        ' HeaderRows 3 matches the three rows filled below; rows 3 to 5 exist in the list but stay
        ' blank.
        Me.mHeaderRows = 3

        ' Labels sit in columns 0 and 2 of rows 0 to 2, each followed by a blank value cell, and
        ' they include literal double-quote characters. GetHeaderV(1, 2) reaches index 6 and
        ' returns Operation wrapped in quotes, 11 characters in all.
        mHeaderV(0) = """Description"""
        mHeaderV(1) = ""
        mHeaderV(2) = """Part Nr"""
        mHeaderV(3) = ""
        mHeaderV(4) = """Drawing"""
        mHeaderV(5) = ""
        mHeaderV(6) = """Operation"""
        mHeaderV(7) = ""
        mHeaderV(8) = """Operator"""
        mHeaderV(9) = ""
        mHeaderV(10) = """Date/Time"""
        mHeaderV(11) = ""

        mContentV.Clear()
        For i = 0 To 9
            mContentV.Add("")
        Next
        ' Set to 10 to match the ten entries added just above.
        mContentCols = 10
        mContentV(0) = "NAME"
        mContentV(1) = "AXIS"
        mContentV(2) = "NOM"
        mContentV(3) = "UT"
        mContentV(4) = "LT"
        mContentV(5) = "MEA"
        mContentV(6) = "DEV"
        mContentV(7) = "OOT"
        mContentV(8) = "NO"
        mContentV(9) = "NO"

        Me.mDecimals = 3
        Me.mRoundNumbers = False
        Me.mCreateSingle = True
        Me.mCreateCumulative = True
        Me.mCumulativeStyle = 0
        Me.mCumulativeValuesType = 0
        Me.mCumulativeColor = 0
        Me.mTFNameSummaryHeader = ""
        Me.mIgnoreComments_Single = False
        Me.mNameOnSameLine_Single = False
        Me.mOverwrite_Single = False
    End Sub
    Property Img1Path() As String
        Get
            Return mImg1Path
        End Get
        Set(ByVal value As String)
            mImg1Path = value
        End Set
    End Property
    Property Img2Path() As String
        Get
            Return mImg2Path
        End Get
        Set(ByVal value As String)
            mImg2Path = value
        End Set
    End Property
    Property Header1() As String
        Get
            Return mHeader1
        End Get
        Set(ByVal value As String)
            mHeader1 = value
        End Set
    End Property
    Property Header2() As String
        Get
            Return mHeader2
        End Get
        Set(ByVal value As String)
            mHeader2 = value
        End Set
    End Property
    Property Version() As Integer
        Get
            Return mVersion
        End Get
        Set(ByVal value As Integer)
            mVersion = value
        End Set
    End Property
    Property HeaderRows() As Integer
        Get
            Return mHeaderRows
        End Get
        Set(ByVal value As Integer)
            mHeaderRows = value
        End Set
    End Property
    Property Decimals() As Integer
        Get
            Return mDecimals
        End Get
        Set(ByVal value As Integer)
            mDecimals = value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the live list, so a caller's edits change these settings directly. The
    ''' setter adopts the caller's list, which GetHeaderV then indexes by row * 4 + column.
    ''' </summary>
    Property HeaderV() As List(Of String)
        Get
            Return mHeaderV
        End Get
        Set(ByVal value As List(Of String))
            mHeaderV = value
        End Set
    End Property
    Property ContentV() As List(Of String)
        Get
            Return mContentV
        End Get
        Set(ByVal value As List(Of String))
            mContentV = value
        End Set
    End Property

    Property TFNameSummary() As String
        Get
            Return mTFNameSummaryHeader
        End Get
        Set(ByVal value As String)
            mTFNameSummaryHeader = value
        End Set
    End Property
    Property CumulativeStyle() As Integer
        Get
            Return mCumulativeStyle
        End Get
        Set(ByVal value As Integer)
            mCumulativeStyle = value
        End Set
    End Property
    Property CreateSingle() As Boolean
        Get
            Return mCreateSingle
        End Get
        Set(ByVal value As Boolean)
            mCreateSingle = value
        End Set
    End Property

    Property Overwrite_Single() As Boolean
        Get
            Return mOverwrite_Single
        End Get
        Set(ByVal value As Boolean)
            mOverwrite_Single = value
        End Set
    End Property
    Property CreateCumulative() As Boolean
        Get
            Return mCreateCumulative
        End Get
        Set(ByVal value As Boolean)
            mCreateCumulative = value
        End Set
    End Property
    Property NameOnSameLine_Single() As Boolean
        Get
            Return mNameOnSameLine_Single
        End Get
        Set(ByVal value As Boolean)
            mNameOnSameLine_Single = value
        End Set
    End Property
    Property IgnoreComments_Single() As Boolean
        Get
            Return mIgnoreComments_Single
        End Get
        Set(ByVal value As Boolean)
            mIgnoreComments_Single = value
        End Set
    End Property
    Property RoundNumbers() As Boolean
        Get
            Return mRoundNumbers
        End Get
        Set(ByVal value As Boolean)
            mRoundNumbers = value
        End Set
    End Property
    Property ContentCols() As Integer
        Get
            Return mContentCols
        End Get
        Set(ByVal value As Integer)
            mContentCols = value
        End Set
    End Property
    Property CumulativeColor() As Integer
        Get
            Return mCumulativeColor
        End Get
        Set(ByVal value As Integer)
            mCumulativeColor = value
        End Set
    End Property
    Property CumulativeValuesType() As Integer
        Get
            Return mCumulativeValuesType
        End Get
        Set(ByVal value As Integer)
            mCumulativeValuesType = value
        End Set
    End Property
    ''' <summary>
    ''' vCol is not limited to 0 through 3, so (0, 4) and (1, 0) both reach index 4. An index past
    ''' the list's end throws ArgumentOutOfRangeException. That covers anything past 23 after Init,
    ''' and every call before Init or after Clear.
    ''' </summary>
    Function GetHeaderV(vRow As Integer, vCol As Integer) As String
        Return mHeaderV.Item(vRow * 4 + vCol)
    End Function
    ''' <summary>
    ''' Writes in place and returns True whenever it returns. An out-of-range cell throws instead of
    ''' returning False.
    ''' </summary>
    Function SetHeaderV(vRow As Integer, vCol As Integer, value As String) As Boolean
        mHeaderV.Item(vRow * 4 + vCol) = value
        Return True
    End Function
    ''' <summary>
    ''' Version, HeaderRows, ContentCols and the other scalar settings stay as they are. ContentCols
    ''' therefore stays 10 while ContentV is empty, until Init runs again.
    ''' </summary>
    Sub Clear()
        mHeaderV.Clear()
        mContentV.Clear()
    End Sub

End Class
