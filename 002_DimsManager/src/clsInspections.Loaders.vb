''' <summary>
''' The loaders of the machine files that the converter reads, and the two calls that drive the
''' measuring host (LoadInspectionFromPCD, LoadPP). Each loader fills clsInspection, clsTraceField
''' and clsDimension as LoadCalypso does, so CreateDFQ and the other outputs work on the result.
''' A missing file is reported with a message box and gives False, with no inspection listed,
''' as LoadCalypso does.
''' </summary>
Partial Public Class clsInspections

    ''' <summary>
    ''' Reads a QDS report as IOFM_QDS writes it: blocks "$ELE (NAM =name,...)" ... "$END" whose
    ''' rows are 'axis',nominal,upper tol,lower tol,measured,..., each named element-axis as the
    ''' other readers name a characteristic (CIR1-D). Outside the blocks, a line
    ''' "descriptor=value" (the value may be in single quotes) gives a trace field when the
    ''' descriptor is one of TFDescriptors; its name and K-field come from TFNames and TFKFields at
    ''' the same position. The file has no criticity, so Criteria and TolUsage change nothing.
    ''' </summary>
    Public Function LoadQDS(ByVal InspID As String, ByVal FileName As String, ByVal TFDescriptors As String, ByVal TFNames As String, ByVal TFKFields As String, Optional ByVal Criteria As String = "", Optional ByVal TolUsage As Double = 0.0) As Boolean
        If Not LoaderFileExists(FileName) Then Return False
        Dim myInsp As clsInspection = NewLoaderInspection(InspID)

        Dim Desc_Vec As String() = TFDescriptors.Split("|")
        Dim Names_Vec As String() = TFNames.Split("|")
        Dim KFields_Vec As String() = TFKFields.Split("|")
        Dim EleName As String = ""

        For Each line As String In ReadLoaderLines(FileName)
            If line.StartsWith("$ELE") Then
                ' "$ELE (NAM =CIRCLE1,TYP=EVA, ...": the name runs from the "=" after NAM to the
                ' next comma.
                Dim p As Integer = line.IndexOf("=", line.IndexOf("NAM"))
                EleName = line.Substring(p + 1).Split(",")(0).Trim
            ElseIf line.StartsWith("$END") Then
                EleName = ""
            ElseIf EleName <> "" And line.StartsWith("'") Then
                Dim f As String() = line.Split(",")
                If f.Length >= 5 Then
                    Dim myDim As clsDimension = NewLoaderDim(EleName, f(0).Trim.Trim("'"c).Trim, f(1), f(2), f(3), f(4), "")
                    myDim.FeatureName = EleName & "-" & myDim.Axis
                    myInsp.Dimensions.Add(myDim)
                End If
            ElseIf line.Contains("=") Then
                Dim d As Integer = Array.IndexOf(Desc_Vec, line.Split("=")(0).Trim)
                If d >= 0 Then
                    myInsp.TraceFields.Add(NewLoaderTF(Names_Vec(d), KFields_Vec(d), line.Substring(line.IndexOf("=") + 1).Trim.Trim("'"c)))
                End If
            End If
        Next

        AddLoaderDateFields(myInsp, Now)
        Return True
    End Function

    ''' <summary>
    ''' Reads a Metrolog text file of tab-separated lines. HdrLines names the (1-based) lines that
    ''' hold the header values, each the last tab field of its line, named by HdrTFNames and
    ''' HdrKFields; HdrDateTime names the line holding the date and time of the run (else now).
    ''' Characteristic lines start at line ChrStartLine and run to the end or to a line starting
    ''' with END; ChrColumns gives the 1-based columns of name, axis, nominal, upper tol, lower tol,
    ''' measured and reference. A line whose measured column is not a number is skipped.
    ''' MoveFilesFolder is not used, as in LoadCalypso.
    ''' </summary>
    Public Function LoadMetrolog(ByVal InspID As String, ByVal FileName As String, ByVal MoveFilesFolder As String, ByVal HdrLines As String, ByVal HdrTFNames As String, ByVal HdrKFields As String, ByVal ChrColumns As String, ByVal ChrTFNames As String, ByVal ChrKFields As String, ByVal HdrDateTime As String, ByVal ChrStartLine As String) As Boolean
        If Not LoaderFileExists(FileName) Then Return False
        Dim myInsp As clsInspection = NewLoaderInspection(InspID)

        Dim Lines As String() = ReadLoaderLines(FileName)
        Dim HdrLines_Vec As String() = HdrLines.Split("|")
        Dim HdrTFNames_Vec As String() = HdrTFNames.Split("|")
        Dim HdrKFields_Vec As String() = HdrKFields.Split("|")
        Dim C As String() = ChrColumns.Split("|")

        If HdrLines <> "" Then
            For h As Integer = 0 To HdrLines_Vec.Length - 1
                Try
                    myInsp.TraceFields.Add(NewLoaderTF(HdrTFNames_Vec(h), HdrKFields_Vec(h), LastTabField(Lines(CInt(HdrLines_Vec(h)) - 1))))
                Catch ex As Exception

                End Try
            Next
        End If

        Dim DateSTR As DateTime = Now
        Try
            If HdrDateTime <> "" Then DateSTR = DateTime.Parse(LastTabField(Lines(CInt(HdrDateTime) - 1)))
        Catch ex As Exception
            DateSTR = Now
        End Try
        AddLoaderDateFields(myInsp, DateSTR)

        For l As Integer = CInt(ChrStartLine) - 1 To Lines.Length - 1
            If Lines(l).StartsWith("END") Then Exit For
            Dim f As String() = Lines(l).Split(vbTab)
            Try
                If IsNumeric(f(C(5) - 1)) Then
                    myInsp.Dimensions.Add(NewLoaderDim(f(C(0) - 1), f(C(1) - 1), f(C(2) - 1), f(C(3) - 1), f(C(4) - 1), f(C(5) - 1), f(C(6) - 1)))
                End If
            Catch ex As Exception

            End Try
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads an XML file holding one inspection in the layout that XmlSerializer gives
    ''' clsInspection (the entries of Inspections.xml): root clsInspection with InspDate,
    ''' TraceFields/clsTraceField (Name, KField, Value) and Dimensions/clsDimension (Name, Axis,
    ''' Nom, UT, LT, Meas, ...). A dimension without FeatureName takes its Name, one without K2009
    ''' takes it from its axis. A file that does not read is reported and gives False.
    ''' </summary>
    Public Function LoadXML01(ByVal InspID As String, ByVal FileName As String) As Boolean
        If Not LoaderFileExists(FileName) Then Return False
        Dim myInsp As clsInspection = NewLoaderInspection(InspID)

        Dim myFile As clsInspection
        Try
            Using rd As New IO.StreamReader(FileName)
                myFile = CType(New Xml.Serialization.XmlSerializer(GetType(clsInspection)).Deserialize(rd), clsInspection)
            End Using
        Catch ex As Exception
            MsgBox("File " & FileName & " is not valid: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        myInsp.TraceFields.AddRange(myFile.TraceFields)
        myInsp.Dimensions.AddRange(myFile.Dimensions)
        If myFile.InspDate <> Date.MinValue Then myInsp.InspDate = myFile.InspDate
        If Not myInsp.TFExists("Timestamp") Then AddLoaderDateFields(myInsp, myInsp.InspDate)
        For Each myDim As clsDimension In myInsp.Dimensions
            If myDim.FeatureName Is Nothing Then myDim.FeatureName = myDim.Name
            If myDim.K2009 = 0 Then myDim.K2009 = CalypsoK2009(myDim.Axis)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads an OGP PRT report holding several runs: blocks of lines separated by empty lines.
    ''' The first line of a block names the run (trace field "Part", K0014); each further line
    ''' "name;axis;nominal;upper tol;lower tol;measured" is a characteristic (a line whose measured
    ''' field is not a number is skipped). The runs get the ids InspID, InspID+1, ...
    ''' </summary>
    Public Function LoadOGPTXT(ByVal InspID As String, ByVal FileName As String) As Boolean
        If Not LoaderFileExists(FileName) Then Return False

        Dim myInsp As clsInspection = Nothing
        Dim n As Integer = 0
        For Each line As String In ReadLoaderLines(FileName)
            If line.Trim = "" Then
                myInsp = Nothing
            ElseIf myInsp Is Nothing Then
                myInsp = NewLoaderInspection(CStr(Val(InspID) + n))
                n += 1
                myInsp.TraceFields.Add(NewLoaderTF("Part", "K0014", line.Trim))
                AddLoaderDateFields(myInsp, Now)
            Else
                AddLoaderSemicolonDim(myInsp, line)
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads a text file of a Siemens CNC measuring cycle: one run, each line
    ''' "name;axis;nominal;upper tol;lower tol;measured" a characteristic; other lines (headings,
    ''' comments) are skipped.
    ''' </summary>
    Public Function LoadCNCSiemens(ByVal InspID As String, ByVal FileName As String) As Boolean
        If Not LoaderFileExists(FileName) Then Return False
        Dim myInsp As clsInspection = NewLoaderInspection(InspID)

        AddLoaderDateFields(myInsp, Now)
        For Each line As String In ReadLoaderLines(FileName)
            AddLoaderSemicolonDim(myInsp, line)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads a Klingelnberg CSV: see LoadPartRows, with the 8 part-data columns of the legend and
    ''' the look-up file RefFile for nominals and tolerances.
    ''' </summary>
    Public Function LoadKlingelnberg(ByVal InspID As String, ByVal FileName As String, ByVal Legend As String, ByVal LegendQDAS As String, ByVal RefFile As String) As Boolean
        Return LoadPartRows(InspID, FileName, Legend, LegendQDAS, RefFile)
    End Function

    ''' <summary>
    ''' Reads an MEA file: see LoadPartRows, with the part-data columns of the legend and no
    ''' look-up file.
    ''' </summary>
    Public Function LoadMEA(ByVal InspID As String, ByVal FileName As String, ByVal Legend As String, ByVal LegendQDAS As String) As Boolean
        Return LoadPartRows(InspID, FileName, Legend, LegendQDAS, "")
    End Function

    ''' <summary>
    ''' Reads a Taylor Hobson roughness CSV (";" or "," separated, as its first line shows): the
    ''' first line holds headings, each further line "parameter,value[,unit]" is a characteristic
    ''' without tolerances. Lot, part number and operator of the dialog become K0006, K1001, K0008.
    ''' </summary>
    Public Function LoadCSVRGH(ByVal InspID As String, ByVal FileName As String, ByVal Lot As String, ByVal PartNumber As String, ByVal OperatorName As String) As Boolean
        If Not LoaderFileExists(FileName) Then Return False
        Dim myInsp As clsInspection = NewLoaderInspection(InspID)

        myInsp.TraceFields.Add(NewLoaderTF("Lot", "K0006", Lot))
        myInsp.TraceFields.Add(NewLoaderTF("Part Number", "K1001", PartNumber))
        myInsp.TraceFields.Add(NewLoaderTF("Operator", "K0008", OperatorName))
        AddLoaderDateFields(myInsp, Now)

        Dim Lines As String() = ReadLoaderLines(FileName)
        Dim Sep As String = ","
        If Lines(0).Contains(";") Then Sep = ";"
        For l As Integer = 1 To Lines.Length - 1
            Dim f As String() = Lines(l).Split(Sep)
            If f.Length < 2 Then Continue For
            If IsNumeric(f(1)) Then
                Dim myDim As clsDimension = NewLoaderDim(f(0).Trim, "", "0", "0", "0", f(1), "")
                myDim.IsUTUsed = False
                myDim.IsLTUsed = False
                If f.Length >= 3 Then myDim.Unit = f(2).Trim
                myInsp.Dimensions.Add(myDim)
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Runs PCDScriptMain on the active part program of the host, which writes the exchange file
    ''' TempFile (with the true position nodes). The callers read TempFile back with
    ''' LoadInspectionFromTXT right after this call.
    ''' </summary>
    Public Function LoadInspectionFromPCD(ByVal InspID As String, ByVal MakeInvisible As Boolean, ByVal RefPatternMode As Integer, ByVal TempFile As String, ByVal SplitTPAndSize As Integer) As Boolean
        PCDScriptMain(MakeInvisible, True, RefPatternMode, TempFile, SplitTPAndSize)
        Return True
    End Function

    ''' <summary>
    ''' Opens a part program in the measuring host; it becomes the active part program that
    ''' PCDScriptMain reads.
    ''' </summary>
    Public Function LoadPP(ByVal FileName As String) As Boolean
        App = CreateObject("PCDLRN.Application")
        Prg = App.PartPrograms.Open(FileName, "CMM1")
        Return Prg IsNot Nothing
    End Function

    ''' <summary>
    ''' One run a line: the first line holds the headings; the first columns (as many as Legend
    ''' has entries) are part data, each a trace field named by Legend with the K-field of
    ''' LegendQDAS at the same position (an entry with an empty name is not read); the part-data
    ''' column whose name holds "Date" gives the run's date. Every further column is a
    ''' characteristic named by its heading, with the measured value in the cell (an empty cell is
    ''' skipped). A line "heading;nominal;upper tol;lower tol" of RefFile gives its nominal and
    ''' tolerances; without one it has none. Separator ";" or ",", as the headings line shows.
    ''' </summary>
    Private Function LoadPartRows(ByVal InspID As String, ByVal FileName As String, ByVal Legend As String, ByVal LegendQDAS As String, ByVal RefFile As String) As Boolean
        If Not LoaderFileExists(FileName) Then Return False

        Dim Legend_Vec As String() = Legend.Split("|")
        Dim LegendQDAS_Vec As String() = LegendQDAS.Split("|")
        Dim Refs As New Dictionary(Of String, String())
        If My.Computer.FileSystem.FileExists(RefFile) Then
            For Each line As String In ReadLoaderLines(RefFile)
                Dim r As String() = line.Split(";")
                If r.Length >= 4 Then Refs(r(0).Trim) = r
            Next
        End If

        Dim Lines As String() = ReadLoaderLines(FileName)
        Dim Sep As String = ","
        If Lines(0).Contains(";") Then Sep = ";"
        Dim Heads As String() = Lines(0).Split(Sep)
        Dim n As Integer = 0
        For l As Integer = 1 To Lines.Length - 1
            If Lines(l).Trim = "" Then Continue For
            Dim f As String() = Lines(l).Split(Sep)
            Dim myInsp As clsInspection = NewLoaderInspection(CStr(Val(InspID) + n))
            n += 1

            Dim DateSTR As DateTime = Now
            For c As Integer = 0 To Math.Min(Legend_Vec.Length, f.Length) - 1
                If Legend_Vec(c) <> "" Then
                    myInsp.TraceFields.Add(NewLoaderTF(Legend_Vec(c), LegendQDAS_Vec(c), f(c).Trim))
                    Dim d As DateTime
                    If Legend_Vec(c).ToUpper.Contains("DATE") And DateTime.TryParse(f(c).Trim, d) Then DateSTR = d
                End If
            Next
            AddLoaderDateFields(myInsp, DateSTR)

            For c As Integer = Legend_Vec.Length To Math.Min(Heads.Length, f.Length) - 1
                If f(c).Trim = "" Then Continue For
                Dim Head As String = Heads(c).Trim
                If Refs.ContainsKey(Head) Then
                    myInsp.Dimensions.Add(NewLoaderDim(Head, "", Refs(Head)(1), Refs(Head)(2), Refs(Head)(3), f(c), ""))
                Else
                    Dim myDim As clsDimension = NewLoaderDim(Head, "", "0", "0", "0", f(c), "")
                    myDim.IsUTUsed = False
                    myDim.IsLTUsed = False
                    myInsp.Dimensions.Add(myDim)
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' A new inspection dated now, listed once its file is found (as LoadCalypso does).
    ''' </summary>
    Private Function NewLoaderInspection(ByVal InspID As String) As clsInspection
        Dim myInsp As New clsInspection
        myInsp.InspDate = Now
        myInsp.InspId = InspID
        mInspections.Add(myInsp)
        Return myInsp
    End Function

    Private Function LoaderFileExists(ByVal FileName As String) As Boolean
        If My.Computer.FileSystem.FileExists(FileName) Then Return True
        MsgBox("File " & FileName & " does not exists!", MsgBoxStyle.Critical)
        Return False
    End Function

    ''' <summary>
    ''' The lines of a file read as ISO-8859-1, split at CRLF or LF.
    ''' </summary>
    Private Function ReadLoaderLines(ByVal FileName As String) As String()
        Return My.Computer.FileSystem.ReadAllText(FileName, System.Text.Encoding.GetEncoding("iso-8859-1")).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
    End Function

    ''' <summary>
    ''' The last tab-separated field of a line, trimmed.
    ''' </summary>
    Private Function LastTabField(ByVal Line As String) As String
        Return Mid(Line, InStrRev(Line, vbTab) + 1).Trim
    End Function

    Private Function NewLoaderTF(ByVal Name As String, ByVal KField As String, ByVal Value As String) As clsTraceField
        Dim myTF As New clsTraceField
        myTF.Name = Name
        myTF.KField = KField
        myTF.Value = Value
        Return myTF
    End Function

    ''' <summary>
    ''' The run's date and the trace fields Date, Time and Timestamp, as LoadCalypso writes them.
    ''' </summary>
    Private Sub AddLoaderDateFields(ByVal myInsp As clsInspection, ByVal DateSTR As DateTime)
        myInsp.InspDate = DateSTR
        myInsp.TraceFields.Add(NewLoaderTF("Date", "", Format(DateSTR, "yyyy/MM/dd")))
        myInsp.TraceFields.Add(NewLoaderTF("Time", "", Format(DateSTR, "HH:mm:ss")))
        myInsp.TraceFields.Add(NewLoaderTF("Timestamp", "", Format(DateSTR, "yyyy/MM/dd HH:mm:ss")))
    End Sub

    ''' <summary>
    ''' A characteristic as LoadCalypso fills it: the name is also the feature name, K2009 comes
    ''' from the axis and the criticity is 2.
    ''' </summary>
    Private Function NewLoaderDim(ByVal Name As String, ByVal Axis As String, ByVal Nom As String, ByVal UT As String, ByVal LT As String, ByVal Meas As String, ByVal Ref As String) As clsDimension
        Dim myDim As New clsDimension
        myDim.Name = Name
        myDim.FeatureName = Name
        myDim.Axis = Axis
        myDim.Nom = String2Double(Nom.Trim)
        myDim.UT = String2Double(UT.Trim)
        myDim.LT = String2Double(LT.Trim)
        myDim.Meas = String2Double(Meas.Trim)
        myDim.DimReference = Ref
        myDim.K2009 = CalypsoK2009(Axis)
        myDim.Criticity = 2
        Return myDim
    End Function

    ''' <summary>
    ''' Adds the line "name;axis;nominal;upper tol;lower tol;measured" as a characteristic when its
    ''' measured field is a number.
    ''' </summary>
    Private Sub AddLoaderSemicolonDim(ByVal myInsp As clsInspection, ByVal line As String)
        Dim f As String() = line.Split(";")
        If f.Length >= 6 Then
            If IsNumeric(f(5)) Then myInsp.Dimensions.Add(NewLoaderDim(f(0).Trim, f(1).Trim, f(2), f(3), f(4), f(5), ""))
        End If
    End Sub

End Class
