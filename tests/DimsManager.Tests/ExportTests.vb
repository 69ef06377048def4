Imports System.Data
Imports System.Xml.Serialization
Imports OfficeOpenXml

Public Class ExportTests

    <Fact>
    Public Sub ExportFLR_WritesTraceFieldsAndOneRowPerDimension()
        Dim dims As clsInspections = CalypsoDfqTests.LoadSample()
        Dim folder As String = Directory.GetCurrentDirectory()
        Assert.True(dims.ExportFLR(0, folder, "run.flr"))

        Dim flr As String() = File.ReadAllLines(Path.Combine(folder, "run.flr"))
        Assert.Contains("C1=PLAN-7", flr)
        Assert.Contains("C21=2026/03/04", flr)
        Assert.Contains("C22=10:20:30", flr)
        Assert.Equal(2, flr.Count(Function(l) l = "$END$"))
        Assert.Contains("          ,DIA1,0,D,10,0.05,-0.05,10.012,0,0", flr)
        Assert.Contains("          ,ANG1,0,A,30.5,0.0166666666666667,-0.0166666666666667,30.51,0,0", flr)
    End Sub

    <Fact>
    Public Sub Text01_FillsTheMasksOfTheRulesFile()
        Dim dims As clsInspections = CalypsoDfqTests.LoadSample()
        Dim rules As New DataSet
        Dim masks As DataTable = rules.Tables.Add()
        masks.Columns.Add("Masks", GetType(String))
        masks.Rows.Add("Part $K1002$")
        masks.Rows.Add("")
        masks.Rows.Add("$NAME$ $NOM$ $MEA$")
        masks.Rows.Add("")
        masks.Rows.Add("$NUM$ dims")
        Dim settings As DataTable = rules.Tables.Add()
        settings.Columns.Add("Setting", GetType(String))
        settings.Columns.Add("Value", GetType(String))
        settings.Rows.Add("Decimals", "2")
        settings.Rows.Add("PatternMode", "1")
        rules.WriteXml(Path.Combine(LibraryFolder(), "t01.Text01.xml"))

        Dim dst As String = Path.Combine(Directory.GetCurrentDirectory(), "out.txt")
        Assert.True(dims.Text01(0, "t01", dst, False))

        Assert.Equal({"Part BRACKET", "DIA1 10.00 10.01", "ANG1 30.50 30.51", "2 dims"}, File.ReadAllLines(dst))
    End Sub

    <Fact>
    Public Sub Excel02_WritesTheInspectionSheetByTheRulesFile()
        Dim dims As clsInspections = CalypsoDfqTests.LoadSample()
        Dim rules As New clsExcel02Rules
        rules.Init()
        rules.CreateCumulative = False
        Using wr As New StreamWriter(Path.Combine(LibraryFolder(), "x02.Excel02.xml"))
            Call New XmlSerializer(GetType(clsExcel02Rules)).Serialize(wr, rules)
        End Using

        Dim dst As String = Path.Combine(Directory.GetCurrentDirectory(), "out.xlsx")
        Assert.True(dims.Excel02(0, "x02", dst, 0))

        Using pack As New ExcelPackage(New FileInfo(dst))
            Assert.Equal(1, pack.Workbook.Worksheets.Count)
            Dim cells As List(Of String) = pack.Workbook.Worksheets(1).Cells.Where(Function(c) c.Value IsNot Nothing).Select(Function(c) c.Text).ToList()
            Assert.Contains("DIA1", cells)
            Assert.Contains("10.012", cells)
            Assert.Contains("30.510", cells)
        End Using
    End Sub

    <Fact>
    Public Sub IOFM_QDS_WritesOneElementBlockPerName()
        Dim dims As clsInspections = CalypsoDfqTests.LoadSample()
        Dim dst As String = Path.Combine(Directory.GetCurrentDirectory(), "out.qds")
        Assert.True(dims.IOFM_QDS(0, dst))

        Dim qds As String() = File.ReadAllLines(dst)
        Assert.Equal(6, qds.Length)
        Assert.Equal("$ELE (NAM =DIA1,TYP=EVA, FLD = ($S,$A,$B,$C,$D,$f,$v,$G,$Z,$K,$o))", qds(0))
        Assert.StartsWith("'D              ',     10.0000,      0.0500,     -0.0500,     10.0120,", qds(1))
        Assert.Equal("$END", qds(2))
        Assert.Equal("$END", qds(5))
    End Sub
End Class
