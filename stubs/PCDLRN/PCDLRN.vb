' A plain stand-in for the measuring host's automation object, CreateObject("PCDLRN.Application").
' It is not a rebuild of the host: it serves part programs that it reads from plain text files a
' user writes, with only the members that the converter and the library call. There is no COM
' here: CreateObject makes the class of the program's folder whose ProgId attribute fits.
'
' Which part programs are open: the file PCDLRN.active in the program's folder (the folder of this
' assembly). While it exists the host counts as running (the FindWindow stand-in in stubs/user32
' looks for the same file). Each non-empty line names an open part program file (a relative name
' is taken from that folder); the last line is the active part program. An empty file: the host
' runs with no part program open. LoadPP (the library) opens one through PartPrograms.Open(file,
' machine), which adds its line at the end (the file is made when missing). Backslashes in names
' are read as "/".
'
' Part program file: one item a line, fields separated by ";" (the last field of a line is the
' rest of it, ";" included); blank lines and lines starting with "#" are skipped.
'   PartName;<text>                      part program's PartName
'   SerialNumber;<text>                  SerialNumber
'   RevisionNumber;<text>                RevisionNumber
'   MinusTolerancesShowNegative;<True|False>
'   HostVersion;<major>;<minor>          MajorVersion/MinorVersion (when missing: 14;0)
'   Command;<type>;<ID>;<marked True|False>;<dimension True|False>   starts the next command
'   Text;<field>;<index>;<text>          GetText(field, index) of that command
'   TextEx;<field>;<index>;<extra>;<text>  GetTextEx(field, index, extra), e.g. extra SEG=1
'   Value;<field>;<index>;<value>        GetFieldValue(field, index)
'   ValueEx;<field>;<index>;<extra>;<value>  GetFieldValueEx(field, index, extra)
'   Toggle;<field>;<index>;<integer>     GetToggleValue(field, index)
'   Dimension;<AxisLetter>;<OutputMode>;<Nominal>;<Measured>;<Plus>;<Minus>;<Bonus>;<Max>;<Min>
'                                        DimensionCommand (numbers with "." as decimal point)
' A text or value that the file does not give reads as "" (a toggle as 0); without a Dimension
' line, DimensionCommand has AxisLetter "" and zeros. Add, PutText,
' Mark and ReDraw change the open program and write it back to its file in this layout (comment
' lines are not kept; a command's lines come back grouped: Text/TextEx, Value/ValueEx, Toggle,
' Dimension). Add puts the new command at the end of the program.
Imports System.Globalization
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("PCDLRN.Application")>
Public Class HostApplication
    Private mPrograms As HostPartPrograms

    Public Property visible As Boolean = True

    Public ReadOnly Property PartPrograms As HostPartPrograms
        Get
            If mPrograms Is Nothing Then mPrograms = New HostPartPrograms(ActiveFile())
            Return mPrograms
        End Get
    End Property

    Public ReadOnly Property ActivePartProgram As HostPartProgram
        Get
            Return PartPrograms.Active
        End Get
    End Property

    Public ReadOnly Property MajorVersion As Integer
        Get
            If ActivePartProgram Is Nothing Then Return 14
            Return ActivePartProgram.HostMajor
        End Get
    End Property

    Public ReadOnly Property MinorVersion As Integer
        Get
            If ActivePartProgram Is Nothing Then Return 0
            Return ActivePartProgram.HostMinor
        End Get
    End Property

    Friend Shared Function ActiveFile() As String
        Return Path.Combine(Path.GetDirectoryName(GetType(HostApplication).Assembly.Location), "PCDLRN.active")
    End Function
End Class

Public Class HostPartPrograms
    Private ReadOnly mFile As String
    Private ReadOnly mNames As New List(Of String)
    Private mActive As HostPartProgram

    Friend Sub New(activeFile As String)
        mFile = activeFile
        If File.Exists(mFile) Then
            For Each line As String In File.ReadAllLines(mFile)
                If line.Trim() <> "" Then mNames.Add(line.Trim())
            Next
        End If
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return mNames.Count
        End Get
    End Property

    Friend ReadOnly Property Active As HostPartProgram
        Get
            If mActive Is Nothing And mNames.Count > 0 Then
                mActive = New HostPartProgram(Path.Combine(Path.GetDirectoryName(mFile), mNames(mNames.Count - 1)))
            End If
            Return mActive
        End Get
    End Property

    ' Opens a part program file and makes it the active one (the machine name is not used).
    Public Function Open(fileName As String, machine As String) As HostPartProgram
        Dim full As String = Path.GetFullPath(fileName.Replace("\"c, "/"c))
        mNames.Remove(full)
        mNames.Add(full)
        File.WriteAllLines(mFile, mNames.ToArray())
        mActive = Nothing
        Return Active
    End Function
End Class

Public Class HostPartProgramSettings
    Public Property MinusTolerancesShowNegative As Boolean
End Class

Public Class HostPartProgram
    Public ReadOnly Property FullName As String
    Public Property PartName As String = ""
    Public Property SerialNumber As String = ""
    Public Property RevisionNumber As String = ""
    Public ReadOnly Property PartProgramSettings As New HostPartProgramSettings
    Public ReadOnly Property Commands As HostCommands
    Friend HostMajor As Integer = 14
    Friend HostMinor As Integer = 0

    Friend Sub New(fileName As String)
        FullName = Path.GetFullPath(fileName.Replace("\"c, "/"c))
        Commands = New HostCommands(Me)
        Dim cmd As HostCommand = Nothing
        For Each line As String In File.ReadAllLines(FullName)
            If line.Trim() = "" Or line.StartsWith("#") Then Continue For
            Dim f() As String = line.Split(New Char() {";"c}, 2)
            Dim rest As String = If(f.Length > 1, f(1), "")
            Select Case f(0).Trim()
                Case "PartName" : PartName = rest
                Case "SerialNumber" : SerialNumber = rest
                Case "RevisionNumber" : RevisionNumber = rest
                Case "MinusTolerancesShowNegative" : PartProgramSettings.MinusTolerancesShowNegative = CBool(rest)
                Case "HostVersion"
                    Dim v() As String = rest.Split(";"c)
                    HostMajor = CInt(v(0))
                    HostMinor = CInt(v(1))
                Case "Command"
                    Dim c() As String = (rest & ";;;").Split(";"c)
                    cmd = New HostCommand(Me, CInt(c(0)), c(1), c(2).Trim() = "True", c(3).Trim() = "True")
                    Commands.List.Add(cmd)
                Case "Text", "TextEx", "Value", "ValueEx", "Toggle"
                    Dim n As Integer = If(f(0).EndsWith("Ex"), 4, 3)
                    Dim v() As String = rest.Split(New Char() {";"c}, n)
                    Dim key As String = CInt(v(0)) & ";" & CInt(v(1)) & If(n = 4, ";" & v(2).Trim(), "")
                    Select Case f(0)
                        Case "Text", "TextEx" : cmd.Texts(key) = v(n - 1)
                        Case "Value", "ValueEx" : cmd.Values(key) = v(n - 1)
                        Case "Toggle" : cmd.Toggles(key) = CInt(v(n - 1))
                    End Select
                Case "Dimension"
                    Dim v() As String = rest.Split(";"c)
                    Dim d As New HostDimensionCommand
                    d.AxisLetter = v(0)
                    d.OutputMode = CInt(v(1))
                    d.Nominal = Num(v(2)) : d.Measured = Num(v(3)) : d.Plus = Num(v(4)) : d.Minus = Num(v(5))
                    d.Bonus = Num(v(6)) : d.Max = Num(v(7)) : d.Min = Num(v(8))
                    cmd.Dimension = d
                Case Else
                    Throw New InvalidDataException(FullName & ": unknown line " & line)
            End Select
        Next
    End Sub

    Private Shared Function Num(text As String) As Double
        Return Double.Parse(text, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Txt(value As Double) As String
        Return value.ToString("R", CultureInfo.InvariantCulture)
    End Function

    ' Writes the program back to its file, so that a user sees what Add, PutText and Mark did.
    Friend Sub Save()
        Dim o As New List(Of String)
        o.Add("PartName;" & PartName)
        o.Add("SerialNumber;" & SerialNumber)
        o.Add("RevisionNumber;" & RevisionNumber)
        o.Add("MinusTolerancesShowNegative;" & PartProgramSettings.MinusTolerancesShowNegative.ToString())
        o.Add("HostVersion;" & HostMajor & ";" & HostMinor)
        For Each c As HostCommand In Commands.List
            o.Add("Command;" & c.Type & ";" & c.ID & ";" & c.Marked.ToString() & ";" & c.IsDimension.ToString())
            For Each kv In c.Texts
                o.Add(If(kv.Key.Split(";"c).Length > 2, "TextEx;", "Text;") & kv.Key & ";" & kv.Value)
            Next
            For Each kv In c.Values
                o.Add(If(kv.Key.Split(";"c).Length > 2, "ValueEx;", "Value;") & kv.Key & ";" & kv.Value)
            Next
            For Each kv In c.Toggles
                o.Add("Toggle;" & kv.Key & ";" & kv.Value)
            Next
            If c.Dimension IsNot Nothing Then
                Dim d As HostDimensionCommand = c.Dimension
                o.Add("Dimension;" & d.AxisLetter & ";" & d.OutputMode & ";" & Txt(d.Nominal) & ";" & Txt(d.Measured) & ";" & Txt(d.Plus) & ";" & Txt(d.Minus) & ";" & Txt(d.Bonus) & ";" & Txt(d.Max) & ";" & Txt(d.Min))
            End If
        Next
        File.WriteAllLines(FullName, o.ToArray())
    End Sub
End Class

Public Class HostCommands
    Friend ReadOnly List As New List(Of HostCommand)
    Private ReadOnly mProgram As HostPartProgram

    Friend Sub New(program As HostPartProgram)
        mProgram = program
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property

    ' 1-based, as the callers walk it.
    Public Function Item(index As Integer) As HostCommand
        Return List(index - 1)
    End Function

    ' Adds a new, unmarked command of the given type at the end of the program.
    Public Function Add(type As Integer, autoPosition As Boolean) As HostCommand
        Dim c As New HostCommand(mProgram, type, "", False, False)
        List.Add(c)
        mProgram.Save()
        Return c
    End Function
End Class

Public Class HostDimensionCommand
    Public Property AxisLetter As String = ""
    Public Property OutputMode As Integer
    Public Property Nominal As Double
    Public Property Measured As Double
    Public Property Plus As Double
    Public Property Minus As Double
    Public Property Bonus As Double
    Public Property Max As Double
    Public Property Min As Double
End Class

Public Class HostCommand
    Private ReadOnly mProgram As HostPartProgram
    Friend ReadOnly Texts As New Dictionary(Of String, String)
    Friend ReadOnly Values As New Dictionary(Of String, String)
    Friend ReadOnly Toggles As New Dictionary(Of String, Integer)
    Friend Dimension As HostDimensionCommand

    Public ReadOnly Property Type As Integer
    Public ReadOnly Property ID As String
    Public Property Marked As Boolean
    Public ReadOnly Property IsDimension As Boolean

    Friend Sub New(program As HostPartProgram, type As Integer, id As String, marked As Boolean, isDimension As Boolean)
        mProgram = program
        Me.Type = type
        Me.ID = id
        Me.Marked = marked
        Me.IsDimension = isDimension
    End Sub

    Public ReadOnly Property DimensionCommand As HostDimensionCommand
        Get
            If Dimension Is Nothing Then Return New HostDimensionCommand
            Return Dimension
        End Get
    End Property

    Private Shared Function Look(Of T)(d As Dictionary(Of String, T), key As String, missing As T) As T
        Dim v As T
        If d.TryGetValue(key, v) Then Return v
        Return missing
    End Function

    Public Function GetText(field As Integer, index As Integer) As String
        Return Look(Texts, field & ";" & index, "")
    End Function

    Public Function GetTextEx(field As Integer, index As Integer, extra As String) As String
        Return Look(Texts, field & ";" & index & ";" & extra, "")
    End Function

    Public Function GetFieldValue(field As Integer, index As Integer) As String
        Return Look(Values, field & ";" & index, "")
    End Function

    Public Function GetFieldValueEx(field As Integer, index As Integer, extra As String) As String
        Return Look(Values, field & ";" & index & ";" & extra, "")
    End Function

    Public Function GetToggleValue(field As Integer, index As Integer) As Integer
        Return Look(Toggles, field & ";" & index, 0)
    End Function

    Public Function PutText(text As String, field As Integer, index As Integer) As Boolean
        Texts(field & ";" & index) = text
        mProgram.Save()
        Return True
    End Function

    Public Function Mark() As Boolean
        Marked = True
        mProgram.Save()
        Return True
    End Function

    Public Function ReDraw() As Boolean
        mProgram.Save()
        Return True
    End Function
End Class
