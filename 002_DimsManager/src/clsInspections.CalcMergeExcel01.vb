Imports System.IO
Imports OfficeOpenXml

Partial Public Class clsInspections

    ''' <summary>
    ''' The inspections a calculation works on: every one for index -1, otherwise the one at
    ''' InspIndex (none when it is out of the list).
    ''' </summary>
    Private Function InspectionsOf(ByVal InspIndex As Integer) As List(Of clsInspection)
        Dim lst As New List(Of clsInspection)
        If InspIndex = -1 Then
            lst.AddRange(mInspections)
        ElseIf InspIndex >= 0 And InspIndex < mInspections.Count Then
            lst.Add(mInspections(InspIndex))
        End If
        Return lst
    End Function

    ''' <summary>
    ''' Deviation from nominal: Dev = Meas - Nom.
    ''' </summary>
    Public Sub CalcDev(Optional ByVal InspIndex As Integer = 0)
        For Each Insp As clsInspection In InspectionsOf(InspIndex)
            For Each Dim1 As clsDimension In Insp.Dimensions
                Dim1.Dev = Dim1.Meas - Dim1.Nom
            Next
        Next
    End Sub

    ''' <summary>
    ''' Limits from nominal and tolerances. LT carries its own sign (a lower tolerance of 0.05
    ''' is held as -0.05), so both limits are Nom plus the tolerance.
    ''' </summary>
    Public Sub CalcSL(Optional ByVal InspIndex As Integer = 0)
        For Each Insp As clsInspection In InspectionsOf(InspIndex)
            For Each Dim1 As clsDimension In Insp.Dimensions
                Dim1.USL = Dim1.Nom + Dim1.UT
                Dim1.LSL = Dim1.Nom + Dim1.LT
            Next
        Next
    End Sub

    ''' <summary>
    ''' Signed percentage of the tolerance taken by the deviation: toward the upper tolerance it
    ''' is positive (Dev / UT), toward the lower one negative (Dev / |LT|). 100 is on the limit.
    ''' A side without a used, nonzero tolerance gives 0.
    ''' </summary>
    Private Function ToleranceUsage(ByVal Dim1 As clsDimension) As Double
        Dim dev As Double = Dim1.Meas - Dim1.Nom
        If dev >= 0 Then
            If Dim1.IsUTUsed And Dim1.UT <> 0 Then Return dev / Math.Abs(Dim1.UT) * 100
        Else
            If Dim1.IsLTUsed And Dim1.LT <> 0 Then Return dev / Math.Abs(Dim1.LT) * 100
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Out of tolerance amount: positive past the upper limit (Meas - USL), negative past the
    ''' lower one (Meas - LSL), 0 inside. Unused limits are not checked. Also sets TolUsage and
    ''' counts the inspection's DimsOOT. Needs CalcSL first.
    ''' </summary>
    Public Sub CalcOOT(Optional ByVal InspIndex As Integer = 0)
        For Each Insp As clsInspection In InspectionsOf(InspIndex)
            Dim nOOT As Integer = 0
            For Each Dim1 As clsDimension In Insp.Dimensions
                Dim1.OOT = 0
                If Dim1.IsUTUsed And Dim1.Meas > Dim1.USL Then Dim1.OOT = Dim1.Meas - Dim1.USL
                If Dim1.IsLTUsed And Dim1.Meas < Dim1.LSL Then Dim1.OOT = Dim1.Meas - Dim1.LSL
                Dim1.TolUsage = ToleranceUsage(Dim1)
                If Dim1.OOT <> 0 Then nOOT += 1
            Next
            Insp.DimsOOT = nOOT
        Next
    End Sub

    ''' <summary>
    ''' GraphString: for a dimension out of tolerance the OOT amount with Decimals decimals (the
    ''' outputs read a numeric GraphString as "out of tolerance"); otherwise a bar of five places
    ''' each side of the nominal, one place for each 20% of tolerance usage: "   --|     " is 60%
    ''' toward the lower limit, "     |++   " 40% toward the upper one. Needs CalcOOT first.
    ''' </summary>
    Public Sub ASCIIGraph(Optional ByVal InspIndex As Integer = 0, Optional ByVal Decimals As Integer = 3)
        For Each Insp As clsInspection In InspectionsOf(InspIndex)
            For Each Dim1 As clsDimension In Insp.Dimensions
                If Dim1.OOT <> 0 Then
                    Dim1.GraphString = Format(Dim1.OOT, "0." & New String("0", Decimals))
                Else
                    Dim n As Integer = CInt(Math.Min(5, Math.Round(Math.Abs(Dim1.TolUsage) / 20)))
                    If Dim1.TolUsage < 0 Then
                        Dim1.GraphString = Space(5 - n) & New String("-", n) & "|" & Space(5)
                    Else
                        Dim1.GraphString = Space(5) & "|" & New String("+", n) & Space(5 - n)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Renames axes by the dictionary file (a DataSet with columns Original and New): an axis
    ''' equal to an Original becomes its New. Returns False when the file is missing.
    ''' </summary>
    Public Function ApplyDictionary(Optional ByVal InspIndex As Integer = 0, Optional ByVal DictFile As String = "") As Boolean
        If Not My.Computer.FileSystem.FileExists(DictFile) Then Return False
        Dim DS As New DataSet
        DS.ReadXml(DictFile)
        If DS.Tables.Count = 0 Then Return False
        Dim axes As New Dictionary(Of String, String)
        For Each r As DataRow In DS.Tables(0).Rows
            Dim o As String = r("Original").ToString
            If Not axes.ContainsKey(o) Then axes.Add(o, r("New").ToString)
        Next
        For Each Insp As clsInspection In InspectionsOf(InspIndex)
            For Each Dim1 As clsDimension In Insp.Dimensions
                If Dim1.Axis IsNot Nothing Then If axes.ContainsKey(Dim1.Axis) Then Dim1.Axis = axes(Dim1.Axis)
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads a file written by ExportFLR and adds one inspection for each block of it. C1 to C20
    ''' are trace fields named by the n-th entry of Legend ("|"-separated; "Cn" when empty) with
    ''' the n-th entry of LegendQDAS as KField; C21, C22, C23 are Date, Time and Timestamp. "$"
    ''' lines before a row are its Text1, joined by "%20%". Returns False when the file is missing.
    ''' </summary>
    Public Function LoadFLR(ByVal InspID As String, ByVal FileName As String, ByVal Legend As String, ByVal LegendQDAS As String) As Boolean
        If Not My.Computer.FileSystem.FileExists(FileName) Then Return False
        Dim Names As String() = Split(Legend, "|")
        Dim KFields As String() = Split(LegendQDAS, "|")
        Dim Insp As clsInspection = Nothing
        Dim InDims As Boolean = False
        Dim Text1 As String = ""

        For Each line As String In File.ReadAllLines(FileName, System.Text.Encoding.Default)
            If Not InDims Then
                If line = "$END$" Then
                    If Insp IsNot Nothing Then InDims = True
                    Continue For
                End If
                Dim eq As Integer = line.IndexOf("=")
                If Not line.StartsWith("C") Or eq < 2 Then Continue For
                If Not IsNumeric(line.Substring(1, eq - 1)) Then Continue For
                Dim n As Integer = CInt(line.Substring(1, eq - 1))
                If Insp Is Nothing Then
                    Insp = NewLoaderInspection(InspID)
                End If
                Dim Tf As New clsTraceField
                Tf.Value = line.Substring(eq + 1)
                Tf.KField = ""
                Select Case n
                    Case 21
                        Tf.Name = "Date"
                    Case 22
                        Tf.Name = "Time"
                    Case 23
                        Tf.Name = "Timestamp"
                        Dim dt As Date, v As String = Tf.Value
                        If v Like "##-##-#### ##:##:##" Then v = Mid(v, 7, 4) & Mid(v, 3, 4) & Left(v, 2) & Mid(v, 11)
                        If Date.TryParse(v, dt) Then
                            Insp.InspDate = dt
                        ElseIf Date.TryParse(Tf.Value, dt) Then
                            Insp.InspDate = dt
                        End If
                    Case Else
                        Tf.Name = "C" & n
                        If n <= Names.Length Then If Names(n - 1) <> "" Then Tf.Name = Names(n - 1)
                        If n <= KFields.Length Then Tf.KField = KFields(n - 1)
                End Select
                Insp.TraceFields.Add(Tf)
            Else
                If line = "$END$" Then
                    ' The block is closed; the next C lines open a new inspection.
                    InDims = False
                    Insp = Nothing
                    Text1 = ""
                ElseIf line.StartsWith("$") Then
                    If Text1 = "" Then
                        Text1 = line.Substring(1)
                    Else
                        Text1 &= "%20%" & line.Substring(1)
                    End If
                Else
                    Dim f As String() = line.Split(",")
                    If f.Length < 10 Then Continue For
                    Dim Dim1 As New clsDimension
                    Dim1.Name = f(1)
                    Dim1.Axis = f(3)
                    Dim1.FeatureName = f(1) & "-" & f(3)
                    Dim1.Nom = String2Double(f(4))
                    Dim1.UT = String2Double(f(5))
                    Dim1.LT = String2Double(f(6))
                    Dim1.Meas = String2Double(f(7))
                    Dim1.TPNode = CInt(Val(f(8)))
                    Dim1.TPNodeRef = CInt(Val(f(9)))
                    Dim1.Text1 = Text1
                    Text1 = ""
                    Insp.Dimensions.Add(Dim1)
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads the exchange file of PCDScriptMain into a new inspection: "#TRACEFIELDS" lines
    ''' KField;Name;Value, then "#DIMENSIONS" rows Name;Axis;Descr;Nom;UT;Bonus;LT;Meas;CmdType;
    ''' FCFType;Criticity;Comment;RepMode;TPNode;TPNodeRef with "." as decimal separator. A limit
    ''' of 99999 (upper) or -99999 (lower) marks a one-sided dimension: that tolerance is unused.
    ''' Criteria (a list such as "2,3") and TolUsage (a percentage, 0 = all) choose the rows
    ''' kept: a row is kept when its criticity is in the list or its tolerance usage exceeds
    ''' TolUsage; with neither given every row is kept. Returns False when the file is missing or
    ''' unreadable.
    ''' </summary>
    Public Function LoadInspectionFromTXT(ByVal FileName As String, ByVal InspID As String, ByVal Decimals As Integer, ByVal Criteria As String, ByVal TolUsage As Double) As Boolean
        Dim Crit As String() = (Criteria & "").Split(New Char() {","c, ";"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
        ' A missing file, or a name that exists but cannot be read (a link to no file), gives False.
        Dim Lines As String()
        Try
            Lines = File.ReadAllLines(FileName, System.Text.Encoding.Default)
        Catch ex As Exception
            Return False
        End Try

        Dim Insp As clsInspection = NewLoaderInspection(InspID)

        Dim Section As String = ""
        For Each line As String In Lines
            If line.StartsWith("#") Then
                Section = line.Trim
                Continue For
            End If
            Dim f As String() = line.Split(";")
            If Section = "#TRACEFIELDS" And f.Length >= 3 Then
                Dim Tf As New clsTraceField
                Tf.KField = f(0)
                Tf.Name = f(1)
                Tf.Value = String.Join(";", f, 2, f.Length - 2)
                Insp.TraceFields.Add(Tf)
            ElseIf Section = "#DIMENSIONS" And f.Length >= 15 Then
                Dim Dim1 As New clsDimension
                Dim1.Name = f(0)
                Dim1.Axis = f(1)
                Dim1.DimReference = f(2)
                Dim1.FeatureName = f(0) & "-" & f(1)
                Dim1.Nom = String2Double(f(3))
                Dim1.UT = String2Double(f(4))
                Dim1.Bonus = String2Double(f(5))
                Dim1.LT = String2Double(f(6))
                Dim1.Meas = String2Double(f(7))
                Dim1.IsUTUsed = Dim1.UT < 99999
                Dim1.IsLTUsed = Dim1.LT > -99999
                Dim1.Criticity = CInt(Val(f(10)))
                Dim1.Text1 = f(11)
                Dim1.TPNode = CInt(Val(f(13)))
                Dim1.TPNodeRef = CInt(Val(f(14)))
                Dim1.Decimals = Decimals
                Dim1.K2009 = CalypsoK2009(Dim1.Axis)
                Dim1.IsAngle = Dim1.K2009 = 200
                If Crit.Length > 0 Or TolUsage > 0 Then
                    If Not (Array.IndexOf(Crit, f(10).Trim) >= 0 Or (TolUsage > 0 And Math.Abs(ToleranceUsage(Dim1)) > TolUsage)) Then Continue For
                End If
                Insp.Dimensions.Add(Dim1)
            End If
        Next

        ' Date, time and timestamp of the reading, as the other loaders add them.
        AddLoaderDateFields(Insp, Insp.InspDate)
        Return True
    End Function

    ''' <summary>
    ''' Joins the inspections that share the value of the key trace field (given by Name, by
    ''' KField or, as a number, by position from 1) into the first of them: its dimensions
    ''' follow, and trace fields it lacks are added. Inspections without a key value stay apart.
    ''' </summary>
    Public Sub MergeInspections(ByVal KeyTF As String)
        Dim Firsts As New Dictionary(Of String, clsInspection)
        For Each Insp As clsInspection In mInspections.ToArray
            Dim key As String = ""
            If IsNumeric(KeyTF) Then
                If CInt(KeyTF) >= 1 And CInt(KeyTF) <= Insp.TraceFields.Count Then key = Insp.TraceFields(CInt(KeyTF) - 1).Value
            ElseIf Insp.TFExists(KeyTF, 0) Then
                key = Insp.GetTFValue(KeyTF, 0)
            Else
                key = Insp.GetTFValue(KeyTF, 1)
            End If
            If key = "" Then Continue For
            If Not Firsts.ContainsKey(key) Then
                Firsts.Add(key, Insp)
                Continue For
            End If
            Dim First As clsInspection = Firsts(key)
            First.Dimensions.AddRange(Insp.Dimensions)
            For Each Tf As clsTraceField In Insp.TraceFields
                If Not First.TFExists(Tf.Name, 0) Then First.TraceFields.Add(Tf)
            Next
            mInspections.Remove(Insp)
        Next
    End Sub

    ''' <summary>
    ''' From and To count inspections from 1 (To past the last one means up to the last). Keeps
    ''' in them only the dimensions whose tolerance usage (CalcOOT) reaches UpperUsage or falls to
    ''' LowerUsage (a negative percentage); with FilterOOT the out of tolerance ones go as well.
    ''' </summary>
    Public Sub FileterOnToleranceUsage(ByVal FromInsp As Integer, ByVal ToInsp As Integer, ByVal UpperUsage As Double, ByVal LowerUsage As Double, ByVal FilterOOT As Boolean)
        For i As Integer = Math.Max(FromInsp, 1) To Math.Min(ToInsp, mInspections.Count)
            Dim Insp As clsInspection = mInspections(i - 1)
            For Each d In Insp.Dimensions.ToArray
                If (d.TolUsage < UpperUsage And d.TolUsage > LowerUsage) Or (FilterOOT And d.OOT <> 0) Then Insp.Dimensions.Remove(d)
            Next
        Next
    End Sub

    ''' <summary>
    ''' From and To as in FileterOnToleranceUsage. Moves the out of tolerance dimensions (CalcOOT)
    ''' of each inspection before the others, each group keeping its order.
    ''' </summary>
    Public Sub ReorderOOTOnTop(ByVal FromInsp As Integer, ByVal ToInsp As Integer)
        For i As Integer = Math.Max(FromInsp, 1) To Math.Min(ToInsp, mInspections.Count)
            Dim Insp As clsInspection = mInspections(i - 1)
            Dim Ordered, InTol As New List(Of clsDimension)
            For Each d In Insp.Dimensions
                If d.OOT <> 0 Then Ordered.Add(d) Else InTol.Add(d)
            Next
            Ordered.AddRange(InTol)
            Insp.Dimensions = Ordered
        Next
    End Sub

    ''' <summary>
    ''' One cell of an Excel01 rules row, "" when the column is absent or empty.
    ''' </summary>
    Private Function RuleCell(ByVal Row As DataRow, ByVal Column As String) As String
        If Not Row.Table.Columns.Contains(Column) Then Return ""
        If IsDBNull(Row(Column)) Then Return ""
        Return Row(Column).ToString.Trim
    End Function

    ''' <summary>
    ''' Writes a value at a cell of an Excel01 rule. WriteMode 0 writes in the cell; otherwise the
    ''' first empty cell of the ExpandMax cells from it is taken, down the rows (1) or along the
    ''' columns (2), and the last of them when all are full.
    ''' </summary>
    Private Sub Excel01Write(ByVal Pack As ExcelPackage, ByVal Sheet As String, ByVal Cell As String, ByVal Value As Object, ByVal Dec As Integer, ByVal WriteMode As Integer, ByVal ExpandMax As Integer)
        If Cell = "" Then Exit Sub
        Dim ws As ExcelWorksheet
        If Sheet = "" Then
            If Pack.Workbook.Worksheets.Count = 0 Then Pack.Workbook.Worksheets.Add("Sheet1")
            ws = Pack.Workbook.Worksheets(1)
        Else
            ws = Pack.Workbook.Worksheets(Sheet)
            If ws Is Nothing Then ws = Pack.Workbook.Worksheets.Add(Sheet)
        End If
        Dim c As ExcelRange = ws.Cells(Cell)
        If WriteMode <> 0 Then
            For k As Integer = 0 To Math.Max(ExpandMax, 1) - 1
                If WriteMode = 2 Then
                    c = ws.Cells(ws.Cells(Cell).Start.Row, ws.Cells(Cell).Start.Column + k)
                Else
                    c = ws.Cells(ws.Cells(Cell).Start.Row + k, ws.Cells(Cell).Start.Column)
                End If
                If c.Value Is Nothing Then Exit For
                If c.Value.ToString = "" Then Exit For
            Next
        End If
        If TypeOf Value Is Double Then
            c.Value = Math.Round(CDbl(Value), Dec)
            c.Style.Numberformat.Format = "0." & New String("0", Dec)
        Else
            c.Value = Value
        End If
    End Sub

    ''' <summary>
    ''' Fills a copy of the template workbook with the inspection at InspIndex by the rules file
    ''' that the Excel01 rules editor writes (a DataSet: Table1 trace fields Nome, Foglio, Cella;
    ''' Table2 one row per dimension, by position, with Foglio and the cells of nominal, tolerances,
    ''' measured, deviation, ID, name and axis; Settings rows Decimals, WriteMode, ExpandMax,
    ''' ModelName). An empty RulesFile is the .Excel01.xml beside the program in the FileName trace
    ''' field, an empty TemplateFile the ModelName setting. An existing DstFile is filled again,
    ''' so successive inspections go into one workbook. Returns False when the rules are missing.
    ''' </summary>
    Public Function Excel01(ByVal InspIndex As Integer, ByVal TemplateFile As String, ByVal RulesFile As String, ByVal DstFile As String) As Boolean
        Dim Insp As clsInspection = mInspections(InspIndex)
        If RulesFile = "" Then
            Dim fname As String = Insp.GetTFValue("FileName", 0)
            If fname.Length > 4 Then RulesFile = My.Computer.FileSystem.GetParentPath(fname) & "\" & Left(My.Computer.FileSystem.GetName(fname), Len(My.Computer.FileSystem.GetName(fname)) - 4) & ".Excel01.xml"
        End If
        If Not My.Computer.FileSystem.FileExists(RulesFile) Then
            MsgBox("Rules file does not exists : " & RulesFile, MsgBoxStyle.Critical)
            Return False
        End If
        Dim DS As New DataSet
        DS.ReadXml(RulesFile)

        Dim Dec As Integer = 3
        Dim WriteMode As Integer = 0
        Dim ExpandMax As Integer = 1
        Dim ModelName As String = ""
        If DS.Tables.Contains("Settings") Then
            For Each r As DataRow In DS.Tables("Settings").Rows
                Select Case RuleCell(r, "Impostazione")
                    Case "Decimals"
                        If IsNumeric(RuleCell(r, "Valore")) Then Dec = CInt(RuleCell(r, "Valore"))
                    Case "WriteMode"
                        If IsNumeric(RuleCell(r, "Valore")) Then WriteMode = CInt(RuleCell(r, "Valore"))
                    Case "ExpandMax"
                        If IsNumeric(RuleCell(r, "Valore")) Then ExpandMax = CInt(RuleCell(r, "Valore"))
                    Case "ModelName"
                        ModelName = RuleCell(r, "Valore")
                End Select
            Next
        End If
        If TemplateFile = "" Then TemplateFile = ModelName

        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.GetParentPath(Path.GetFullPath(DstFile))) Then Directory.CreateDirectory(My.Computer.FileSystem.GetParentPath(Path.GetFullPath(DstFile)))
        If Not My.Computer.FileSystem.FileExists(DstFile) And My.Computer.FileSystem.FileExists(TemplateFile) Then
            My.Computer.FileSystem.CopyFile(TemplateFile, DstFile)
        End If

        Using Pack As New ExcelPackage(New FileInfo(DstFile))
            If DS.Tables.Contains("Table1") Then
                For Each r As DataRow In DS.Tables("Table1").Rows
                    If Insp.TFExists(RuleCell(r, "Nome"), 0) Then
                        Excel01Write(Pack, RuleCell(r, "Foglio"), RuleCell(r, "Cella"), Insp.GetTFValue(RuleCell(r, "Nome"), 0), Dec, WriteMode, ExpandMax)
                    End If
                Next
            End If
            If DS.Tables.Contains("Table2") Then
                Dim i As Integer = 0
                For Each r As DataRow In DS.Tables("Table2").Rows
                    If i >= Insp.Dimensions.Count Then Exit For
                    Dim Dim1 As clsDimension = Insp.Dimensions(i)
                    i += 1
                    Dim Sheet As String = RuleCell(r, "Foglio")
                    Excel01Write(Pack, Sheet, RuleCell(r, "Cella Nom"), Dim1.Nom, Dec, WriteMode, ExpandMax)
                    If Dim1.IsUTUsed Then Excel01Write(Pack, Sheet, RuleCell(r, "Cella TS"), Dim1.UT, Dec, WriteMode, ExpandMax)
                    If Dim1.IsLTUsed Then Excel01Write(Pack, Sheet, RuleCell(r, "Cella TI"), Dim1.LT, Dec, WriteMode, ExpandMax)
                    Excel01Write(Pack, Sheet, RuleCell(r, "Cella Mea"), Dim1.Meas, Dec, WriteMode, ExpandMax)
                    Excel01Write(Pack, Sheet, RuleCell(r, "Cella Dev"), Dim1.Dev, Dec, WriteMode, ExpandMax)
                    Excel01Write(Pack, Sheet, RuleCell(r, "ID"), Dim1.Name & "-" & Dim1.Axis, Dec, WriteMode, ExpandMax)
                    Excel01Write(Pack, Sheet, RuleCell(r, "Cella Nome"), Dim1.Name, Dec, WriteMode, ExpandMax)
                    Excel01Write(Pack, Sheet, RuleCell(r, "Cella Asse"), Dim1.Axis, Dec, WriteMode, ExpandMax)
                Next
            End If
            If Pack.Workbook.Worksheets.Count = 0 Then Pack.Workbook.Worksheets.Add("Sheet1")
            Pack.Save()
        End Using
        Return True
    End Function

End Class
