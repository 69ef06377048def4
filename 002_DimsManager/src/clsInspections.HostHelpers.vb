Imports System.Xml.Serialization
Imports OfficeOpenXml

Partial Public Class clsInspections

    ' Host objects of the measuring program, late bound, and its version.
    Dim App, Prg, Cmds, Cmd, DCmd As Object
    Dim PCDMajorVersion, PCDMinorVersion As Integer

    ' Trace fields and dimension rows collected by PCDScriptMain, 1-based.
    Dim TFName(1000), TFMessage(1000), TFValue(1000) As String
    Dim DimCount As Integer
    Dim DimNames(10000), DimAxes(10000), DimDescrs(10000), DimNoms(10000), DimUTs(10000), DimBonuses(10000), DimLTs(10000), DimMeas(10000) As String
    Dim DimPCDCmdType(10000), DimFCFType(10000), DimCriticity(10000), DimComments(10000), DimRepMode(10000), DimTPNodes(10000), DimTPNodeRefs(10000) As String
    Dim DimComment As String = ""
    Dim LastWasDimension As Boolean
    ' Criticity list from the K2005 comment and how many entries the rows have taken.
    Dim iSelSca As String()
    Dim iSelUsed As Integer
    ' Name of the row that opened the current true position node.
    Dim TPNodeName As String = ""

    Public Sub New()
        mInspections = New List(Of clsInspection)
    End Sub

    Public Property Inspections() As List(Of clsInspection)
        Get
            Return mInspections
        End Get
        Set(ByVal value As List(Of clsInspection))
            mInspections = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the next row of the dimension arrays. Numbers are kept with "." as decimal separator.
    ''' </summary>
    Private Function AddDim(Name As String, Descr As String, Axis As String, CmdType As Integer, Nom As Double, Meas As Double, UT As Double, Bonus As Double, LT As Double, FCFType As String, Criticity As String, Comment As String, RepMode As Integer, TPNode As Integer, TPNodeRef As Integer) As Boolean
        DimCount += 1
        DimNames(DimCount) = Name
        DimAxes(DimCount) = Axis
        DimDescrs(DimCount) = Descr
        DimNoms(DimCount) = Replace(Nom, decimalSeparator, ".")
        DimUTs(DimCount) = Replace(UT, decimalSeparator, ".")
        DimBonuses(DimCount) = Replace(Bonus, decimalSeparator, ".")
        DimLTs(DimCount) = Replace(LT, decimalSeparator, ".")
        DimMeas(DimCount) = Replace(Meas, decimalSeparator, ".")
        DimPCDCmdType(DimCount) = CmdType
        DimFCFType(DimCount) = FCFType
        DimCriticity(DimCount) = Criticity
        DimComments(DimCount) = Comment & ""
        DimRepMode(DimCount) = RepMode
        DimTPNodes(DimCount) = TPNode
        DimTPNodeRefs(DimCount) = TPNodeRef
        Return True
    End Function

    ''' <summary>
    ''' The criticity of the next row: the next entry of the K2005 list, "0" past its end.
    ''' </summary>
    Private Function AssignCriticity() As String
        iSelUsed += 1
        If iSelSca Is Nothing Then Return "0"
        If iSelUsed < 1 Or iSelUsed > iSelSca.Length Then Return "0"
        Return iSelSca(iSelUsed - 1)
    End Function

    ''' <summary>
    ''' Splits a list such as "1,2;3 1" into its entries and starts assigning from the first.
    ''' </summary>
    Private Function SeparateStrings(Text As String) As String()
        iSelUsed = 0
        Return (Text & "").Split(New Char() {","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' A point row opens the next node; a size row of the same name refers to it.
    ''' </summary>
    Private Function IncrementTPNodes(Name As String, IsPoint As Boolean, IsSize As Boolean) As Boolean
        If IsPoint Then
            TPNode += 1
            TPNodeRef = 0
            TPNodeName = Name
        ElseIf IsSize Then
            If Name = TPNodeName And TPNode > 0 Then
                TPNodeRef = TPNode
            Else
                TPNodeRef = 0
            End If
        End If
        Return True
    End Function

    Private Function IsCommentValid(Text As String) As Boolean
        Return Trim(Text) <> ""
    End Function

    Private Sub WriteLog(FileName As String, Text As String, NewFile As Boolean)
        Try
            My.Computer.FileSystem.WriteAllText(FileName, Text & vbCrLf, Not NewFile)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BorderAround(Range As ExcelRange)
        Range.Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
    End Sub

    ''' <summary>
    ''' Turns an angle written as degrees, minutes and seconds (12°30'15") into decimal degrees
    ''' with "." as separator; any other text is returned as it is.
    ''' </summary>
    Private Function CalypsoDMS(Text As String) As String
        If InStr(Text, "°") = 0 Then Return Text
        Dim parts As String() = Text.Trim.Split(New Char() {"°"c, "'"c, """"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim value As Double = 0
        For p As Integer = 0 To Math.Min(parts.Length, 3) - 1
            value += Math.Abs(String2Double(parts(p).Trim)) / 60 ^ p
        Next
        If Text.Trim.StartsWith("-") Then value = -value
        Return Replace(value, decimalSeparator, ".")
    End Function

    ''' <summary>
    ''' DFQ K2009 (measured quantity) for an axis: 200 for an angle, 100 for any length.
    ''' </summary>
    Private Function CalypsoK2009(Axis As String) As Integer
        Select Case UCase(Trim(Axis))
            Case "A", "ANG", "ANGLE", "PA", "PB", "PC"
                Return 200
            Case Else
                Return 100
        End Select
    End Function

    Public Function LoadExcel02Rules(ByVal RulesName As String, ByRef Excel02Rules As clsExcel02Rules) As Boolean
        Dim file_name As String = My.Application.Info.DirectoryPath & "\" & RulesName & ".Excel02.xml"

        If My.Computer.FileSystem.FileExists(file_name) = False Then Return False

        Excel02Rules = Nothing

        Dim mySerializer As New XmlSerializer(GetType(clsExcel02Rules))
        ' To read the file, create a StreamReader.
        Dim myFileStream As IO.TextReader = New IO.StreamReader(file_name)
        ' Call the Deserialize method and cast to the object type.
        Excel02Rules = CType(mySerializer.Deserialize(myFileStream), clsExcel02Rules)

        ' Each branch resets the fields a file of that version lacks. The checks are cumulative: a
        ' version 0 file passes the checks below 1, 2 and 3. Only versions below -1 get the create
        ' flags and style forced.
        If Excel02Rules.Version < -1 Then
            Excel02Rules.CreateSingle = True
            Excel02Rules.CreateCumulative = True
            Excel02Rules.CumulativeStyle = 0
        End If

        If Excel02Rules.Version < 1 Then
            Excel02Rules.CumulativeValuesType = 0
            Excel02Rules.CumulativeColor = 0
        End If

        If Excel02Rules.Version < 2 Then
            Excel02Rules.RoundNumbers = False
        End If

        If Excel02Rules.Version < 3 Then
            Excel02Rules.NameOnSameLine_Single = False
            Excel02Rules.IgnoreComments_Single = False
            Excel02Rules.Overwrite_Single = False
        End If

        ' The stream is closed only after the version fixes, once deserialization has returned.
        myFileStream.Close()
        Return True
    End Function

End Class
