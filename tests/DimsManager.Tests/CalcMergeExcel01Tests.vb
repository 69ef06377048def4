Imports System.Data
Imports OfficeOpenXml

''' <summary>
''' The exchange-file and FLR loaders, the calculations, merge, filter, re-order and Excel01.
''' </summary>
Public Class CalcMergeExcel01Tests

    ''' <summary>
    ''' Builds a dimension with only name, axis, nominal, upper and lower tolerance and measured
    ''' value set; the tests call CalcDev, CalcSL and CalcOOT themselves when they need the derived
    ''' fields.
    ''' </summary>
    Private Shared Function NewDim(name As String, axis As String, nom As Double, ut As Double, lt As Double, meas As Double) As clsDimension
        Dim d As New clsDimension
        d.Name = name : d.Axis = axis : d.Nom = nom : d.UT = ut : d.LT = lt : d.Meas = meas
        Return d
    End Function

    ''' <summary>
    ''' Builds an inspection whose one trace field is Serial with K field K0014, the value that
    ''' MergeInspections("Serial"), GetTFValue("Serial") and the Excel01 rule on K0014 look up.
    ''' </summary>
    Private Shared Function NewInsp(serial As String, ParamArray dims As clsDimension()) As clsInspection
        Dim insp As New clsInspection
        insp.InspParents = ""
        Dim tf As New clsTraceField
        tf.Name = "Serial" : tf.KField = "K0014" : tf.Value = serial
        insp.TraceFields.Add(tf)
        insp.Dimensions.AddRange(dims)
        Return insp
    End Function

    ''' <summary>
    ''' An exchange file as PCDScriptMain writes it: A in tolerance with criticity 2, B at -50%
    ''' with criticity 1, C at 80% with criticity 1 and no lower limit (-99999).
    ''' </summary>
    Private Shared Sub WriteExchangeFile(fileName As String)
        ' The second row's 4.95 against nominal 5 and tolerance 0.1 is a deviation of -0.05, that
        ' is -50%; the third row's 20.16 against 20 with upper tolerance 0.2 is 80%, and its lower
        ' -99999 marks no lower limit.
        WriteCrLf(fileName, "#TRACEFIELDS", "K1002;PartName;BRACKET", "K1001;SerialNumber;SN1", ";FileName;C:\P\part.prg",
                  "#DIMENSIONS",
                  "CIR1;D;CIR1;10;0.05;0;-0.05;10.02;1101;0;2;Top%20%Side;1;0;0",
                  "CIR1;X;CIR1;5;0.1;0;-0.1;4.95;1101;0;1;;1;0;0",
                  "SIZE1;SizeU;PLN1;20;0.2;0;-99999;20.16;1101;0;1;;1;0;0")
    End Sub

    <Fact>
    Public Sub LoadInspectionFromTXT_ReadsTraceFieldsAndEveryRow()
        NewWorkFolder()
        WriteExchangeFile("x.txt")
        Dim dims As New clsInspections
        ' With an empty criticity list and a usage threshold of 0, every row is kept, and the 4
        ' comes back as each dimension's Decimals.
        Assert.True(dims.LoadInspectionFromTXT("x.txt", "1", 4, "", 0))

        Dim insp As clsInspection = dims.Inspections(0)
        Assert.Equal("BRACKET", insp.GetTFValue("K1002", 1))
        Assert.Equal("C:\P\part.prg", insp.GetTFValue("FileName"))
        Assert.Equal(3, insp.Dimensions.Count)
        Dim a As clsDimension = insp.Dimensions(0)
        ' The feature name is expected as name and axis joined by a dash.
        Assert.Equal("CIR1-D", a.FeatureName)
        Assert.Equal(10.02, a.Meas)
        Assert.Equal(-0.05, a.LT)
        Assert.Equal(2, a.Criticity)
        Assert.Equal("Top%20%Side", a.Text1)
        Assert.Equal(4, a.Decimals)
        ' Row C keeps its upper limit but, with -99999 as its lower one, must report the lower
        ' limit as unused.
        Assert.True(insp.Dimensions(2).IsUTUsed)
        Assert.False(insp.Dimensions(2).IsLTUsed)
        ' A missing file gives False rather than an exception.
        Assert.False(dims.LoadInspectionFromTXT("missing.txt", "1", 4, "", 0))
    End Sub

    <Fact>
    Public Sub LoadInspectionFromTXT_KeepsRowsOfTheCriticityListOrAboveTheToleranceUsage()
        NewWorkFolder()
        WriteExchangeFile("x.txt")
        Dim dims As New clsInspections
        ' The criticity list "2" keeps row A. Of the others, only C at 80% passes the threshold of
        ' 60, and B at -50% is dropped.
        Assert.True(dims.LoadInspectionFromTXT("x.txt", "1", 3, "2", 60))
        Assert.Equal({"D", "SizeU"}, dims.Inspections(0).Dimensions.Select(Function(d) d.Axis).ToArray)
    End Sub

    <Fact>
    Public Sub Calculations_InAndOutOfTolerance()
        Dim dims As New clsInspections
        dims.Inspections.Add(NewInsp("S1", NewDim("CIR1", "D", 10, 0.05, -0.05, 10.02), NewDim("CIR1", "X", 10, 0.05, -0.05, 9.93)))
        dims.CalcDev(-1)
        dims.CalcSL(-1)
        dims.CalcOOT(-1)
        dims.ASCIIGraph(-1, 3)

        Dim inTol As clsDimension = dims.Inspections(0).Dimensions(0)
        ' Worked numbers: 10.02 - 10 = 0.02, the limits are 10 ± 0.05, and 0.02 / 0.05 is a usage
        ' of 40% with nothing out of tolerance.
        Assert.Equal(0.02, inTol.Dev, 9)
        Assert.Equal(10.05, inTol.USL, 9)
        Assert.Equal(9.95, inTol.LSL, 9)
        Assert.Equal(0, inTol.OOT)
        Assert.Equal(40, inTol.TolUsage, 6)
        ' ASCIIGraph(-1, 3) draws an in-tolerance dimension as a bar; the test fixes the exact
        ' spacing for 40%.
        Assert.Equal("     |++   ", inTol.GraphString)

        Dim outTol As clsDimension = dims.Inspections(0).Dimensions(1)
        ' 9.93 lies 0.02 below the lower limit 9.95, so OOT is -0.02 and usage is -0.07 / 0.05 =
        ' -140%.
        Assert.Equal(-0.02, outTol.OOT, 9)
        Assert.Equal(-140, outTol.TolUsage, 6)
        ' An out-of-tolerance dimension gets its OOT as text with three decimals in place of a
        ' bar; Format keeps the expected text in the current culture's decimal sign.
        Assert.Equal(Format(-0.02, "0.000"), outTol.GraphString)
        Assert.Equal(1, dims.Inspections(0).DimsOOT)
    End Sub

    <Fact>
    Public Sub ApplyDictionary_RenamesAxesOfEveryInspection()
        Dim folder As String = NewWorkFolder()
        Dim dict As New DataSet
        Dim t As DataTable = dict.Tables.Add("Dict")
        t.Columns.Add("Original")
        t.Columns.Add("New")
        t.Rows.Add("D", "DIAM")
        ' The dictionary is a table Dict with columns Original and New, written with
        ' DataSet.WriteXml; only axis D is mapped, so X must stay as it was.
        dict.WriteXml(Path.Combine(folder, "AxesDict.xml"))
        Dim dims As New clsInspections
        dims.Inspections.Add(NewInsp("S1", NewDim("CIR1", "D", 10, 0.05, -0.05, 10), NewDim("CIR1", "X", 0, 0.1, -0.1, 0)))
        dims.Inspections.Add(NewInsp("S2", NewDim("CIR1", "D", 10, 0.05, -0.05, 10)))

        ' -1 applies the dictionary to every inspection, as the rename in the second one shows.
        Assert.True(dims.ApplyDictionary(-1, Path.Combine(folder, "AxesDict.xml")))
        Assert.Equal({"DIAM", "X"}, dims.Inspections(0).Dimensions.Select(Function(d) d.Axis).ToArray)
        Assert.Equal("DIAM", dims.Inspections(1).Dimensions(0).Axis)
    End Sub

    <Fact>
    Public Sub LoadFLR_ReadsBackTwoInspectionsWrittenByExportFLR()
        Dim folder As String = NewWorkFolder()
        Dim src As New clsInspections
        Dim first As clsInspection = NewInsp("S1", NewDim("CIR1", "D", 10, 0.05, -0.05, 10.02))
        first.Dimensions(0).Text1 = "Top%20%Side"
        Dim ts As New clsTraceField
        ' A Timestamp trace field with an empty K field; after the round trip, LoadFLR must turn
        ' it into the inspection's InspDate.
        ts.Name = "Timestamp" : ts.KField = "" : ts.Value = "2026/03/04 10:20:30"
        first.TraceFields.Add(ts)
        src.Inspections.Add(first)
        src.Inspections.Add(NewInsp("S2", NewDim("CIR1", "D", 10, 0.05, -0.05, 10.03), NewDim("PLN1", "F", 0, 0.1, 0, 0.04)))
        Assert.True(src.ExportFLR(-1, folder, "two.flr"))

        Dim dims As New clsInspections
        ' The Serial name must come back with K0014, the first entries of the two "|" lists.
        Assert.True(dims.LoadFLR("1", Path.Combine(folder, "two.flr"), "Serial|Drawing", "K0014|K1041"))
        Assert.Equal(2, dims.Inspections.Count)
        Dim a As clsInspection = dims.Inspections(0)
        Assert.Equal("S1", a.GetTFValue("Serial"))
        Assert.Equal("K0014", a.GetTF("Serial").KField)
        Assert.Equal(New Date(2026, 3, 4, 10, 20, 30), a.InspDate)
        Assert.Equal("Top%20%Side", a.Dimensions(0).Text1)
        Assert.Equal(10.02, a.Dimensions(0).Meas)
        Dim b As clsInspection = dims.Inspections(1)
        Assert.Equal("S2", b.GetTFValue("Serial"))
        Assert.Equal({"CIR1-D", "PLN1-F"}, b.Dimensions.Select(Function(d) d.FeatureName).ToArray)
        Assert.Equal(0.04, b.Dimensions(1).Meas)
        Assert.Equal(0.1, b.Dimensions(1).UT)

        ' A culture with a decimal comma does not reach the comma-separated rows.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The Italian culture writes a comma as its decimal sign, the same character that
        ' separates the row's fields; the Finally block puts the thread's culture back whatever
        ' happens.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            Assert.True(src.ExportFLR(0, folder, "it.flr"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' The exported row must still carry 10, 0.05, -0.05 and 10.02 with points.
        Assert.Contains("          ,CIR1,0,D,10,0.05,-0.05,10.02,0,0", File.ReadAllLines(Path.Combine(folder, "it.flr")))
    End Sub

    <Fact>
    Public Sub MergeInspections_JoinsThoseWithTheSameKeyValue()
        Dim dims As New clsInspections
        dims.Inspections.Add(NewInsp("S1", NewDim("A", "X", 0, 1, -1, 0)))
        dims.Inspections.Add(NewInsp("S2", NewDim("B", "X", 0, 1, -1, 0)))
        dims.Inspections.Add(NewInsp("S1", NewDim("C", "X", 0, 1, -1, 0)))
        ' The third inspection shares S1 with the first, so its dimension C is appended to the
        ' first, and S2 keeps its place as the second.
        dims.MergeInspections("Serial")

        Assert.Equal(2, dims.Inspections.Count)
        Assert.Equal({"A", "C"}, dims.Inspections(0).Dimensions.Select(Function(d) d.Name).ToArray)
        Assert.Equal("S2", dims.Inspections(1).GetTFValue("Serial"))
    End Sub

    <Fact>
    Public Sub FilterAndReorder_WorkFromTheSelectedInspectionOn()
        Dim dims As New clsInspections
        dims.Inspections.Add(NewInsp("S1", NewDim("A", "X", 0, 1, -1, 0.1)))
        dims.Inspections.Add(NewInsp("S2", NewDim("A", "X", 0, 1, -1, 0.1), NewDim("B", "X", 0, 1, -1, 0.9), NewDim("C", "X", 0, 1, -1, -1.5), NewDim("D", "X", 0, 1, -1, -0.6)))
        ' Usages with a tolerance of 1: A 10%, B 90%, C -150% (0.5 below the lower limit), D -60%.
        dims.CalcDev(-1)
        dims.CalcSL(-1)
        dims.CalcOOT(-1)
        ' As the main window calls them with the second inspection selected (Tag 1).
        dims.ReorderOOTOnTop(2, dims.Inspections.Count + 1)
        ' Reordering moves the one out-of-tolerance dimension, C, to the top and keeps the rest in
        ' their order.
        Assert.Equal({"C", "A", "B", "D"}, dims.Inspections(1).Dimensions.Select(Function(d) d.Name).ToArray)
        ' The test expects B at 90% and D at -60% to remain, and A and C to go.
        dims.FileterOnToleranceUsage(2, dims.Inspections.Count + 1, 80, -50, True)
        Assert.Equal({"B", "D"}, dims.Inspections(1).Dimensions.Select(Function(d) d.Name).ToArray)
        ' The first inspection lies before the starting index 2 and keeps its single dimension.
        Assert.Single(dims.Inspections(0).Dimensions)
    End Sub

    <Fact>
    Public Sub Excel01_FillsACopyOfTheTemplateByTheRules()
        Dim folder As String = NewWorkFolder()
        Dim template As String = Path.Combine(folder, "model.xlsx")
        Using p As New ExcelPackage(New FileInfo(template))
            ' The template's A1 cell must still be there in the filled copy, so the copy is
            ' expected to start from the template.
            p.Workbook.Worksheets.Add("Report").Cells("A1").Value = "Title"
            p.Save()
        End Using

        ' The rules as the editor usrE_Excel01 saves them: DataSet.WriteXml of its three tables, the
        ' first two as ToDataSet makes them with its sheet and cell columns added.
        Dim rules As New DataSet
        ' The column names follow the editor's own, so they stay in Italian.
        Dim tfs As DataTable = rules.Tables.Add("Table1")
        For Each c As String In {"Nome", "Valore", "Campo K", "Foglio", "Cella"}
            tfs.Columns.Add(c, GetType(String))
        Next
        tfs.Rows.Add("Serial", "S1", "K0014", "Report", "B2")
        Dim dimsT As DataTable = rules.Tables.Add("Table2")
        For Each c As String In {"Nome", "Asse", "Nominale", "Tol.Sup.", "Tol.Inf.", "Misurato", "Deviazione", "OOT", "Foglio", "Cella Nom", "Cella TS", "Cella TI", "Cella Mea", "Cella Dev", "ID", "Cella Nome", "Cella Asse"}
            dimsT.Columns.Add(c, GetType(String))
        Next
        ' Each dimension rule names a sheet and a cell for each quantity; the cells for name and
        ' axis come in the last two columns.
        dimsT.Rows.Add("CIR1", "D", "10.000", "0.050", "-0.050", "10.023", "0.023", "0.000", "Report", "C5", "D5", "E5", "F5", "G5", "", "A5", "B5")
        Dim settings As DataTable = rules.Tables.Add("Settings")
        settings.Columns.Add("Impostazione")
        settings.Columns.Add("Valore")
        settings.Rows.Add("Decimals", "3")
        settings.Rows.Add("WriteMode", "1")
        settings.Rows.Add("ExpandMax", "2")
        settings.Rows.Add("ModelName", template)
        rules.WriteXml(Path.Combine(folder, "part.Excel01.xml"))

        Dim dims As New clsInspections
        ' 10.0234 exercises the Decimals setting of 3: the sheet must hold 10.023 and a deviation
        ' of 0.023.
        dims.Inspections.Add(NewInsp("S1", NewDim("CIR1", "D", 10, 0.05, -0.05, 10.0234)))
        dims.Inspections.Add(NewInsp("S2", NewDim("CIR1", "D", 10, 0.05, -0.05, 9.99)))
        dims.CalcDev(-1)
        ' The folder out does not exist yet, and Excel01 is still expected to succeed.
        Dim dst As String = Path.Combine(folder, "out", "report.xlsx")
        ' The first argument picks the inspection: 0 writes S1 into the cells the rules name.
        Assert.True(dims.Excel01(0, "", Path.Combine(folder, "part.Excel01.xml"), dst))
        ' Write mode 1: the second inspection goes to the next empty row.
        Assert.True(dims.Excel01(1, "", Path.Combine(folder, "part.Excel01.xml"), dst))

        Using p As New ExcelPackage(New FileInfo(dst))
            Dim ws As ExcelWorksheet = p.Workbook.Worksheets("Report")
            Assert.Equal("Title", ws.Cells("A1").Value)
            Assert.Equal("S1", ws.Cells("B2").Value)
            ' S1's serial sits in B2 and S2's in B3, one row lower.
            Assert.Equal("S2", ws.Cells("B3").Value)
            Assert.Equal("CIR1", ws.Cells("A5").Value)
            Assert.Equal("D", ws.Cells("B5").Value)
            Assert.Equal(10.0, CDbl(ws.Cells("C5").Value))
            Assert.Equal(0.05, CDbl(ws.Cells("D5").Value))
            Assert.Equal(-0.05, CDbl(ws.Cells("E5").Value))
            Assert.Equal(10.023, CDbl(ws.Cells("F5").Value))
            Assert.Equal(0.023, CDbl(ws.Cells("G5").Value))
            ' In the same way, S2's measured 9.99 lands in F6, below S1's value in F5.
            Assert.Equal(9.99, CDbl(ws.Cells("F6").Value))
        End Using
    End Sub

End Class
