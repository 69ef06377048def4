''' <summary>
''' The machine-file loaders: a file in each layout, loaded and written out by CreateDFQ.
''' </summary>
Public Class LoadersTests

    ''' <summary>
    ''' Writes the DFQ of inspection idx into the work folder and returns its lines.
    ''' </summary>
    Private Shared Function Dfq(dims As clsInspections, Optional idx As Integer = 0) As String()
        Dim folder As String = Directory.GetCurrentDirectory()
        Assert.True(dims.CreateDFQ(idx, folder, "out" & idx, 3, 0, ""))
        Return File.ReadAllLines(Path.Combine(folder, "out" & idx & ".dfq"))
    End Function

    <Fact>
    Public Sub LoadQDS_ReadsWhatIOFM_QDSWritesAndHeaderDescriptors()
        NewWorkFolder()
        Dim src As New clsInspections
        WriteCrLf("x.txt", "A=BRACKET", "C='DRW-9'", "D=SN7")
        ' The element block is written by the library's own QDS writer.
        Dim insp As New clsInspection
        Dim d As New clsDimension
        d.Name = "CIR1" : d.Axis = "D" : d.Nom = 10 : d.UT = 0.05 : d.LT = -0.05 : d.Meas = 10.012
        insp.Dimensions.Add(d)
        src.Inspections.Add(insp)
        src.IOFM_QDS(0, "body.txt")
        File.AppendAllText("x.txt", File.ReadAllText("body.txt"))

        Dim dims As New clsInspections
        Assert.True(dims.LoadQDS("1", "x.txt", "A|B|C|D", "Part|Maker|Drawing|Serial", "K1001||K1041|K0014"))
        Dim out As String() = Dfq(dims)
        Assert.Contains("K0100 1", out)
        Assert.Contains("K1001 BRACKET", out)
        Assert.Contains("K1041 DRW-9", out)
        Assert.Contains("K0014/0 SN7", out)
        Assert.Contains("K2001/1 CIR1-D", out)
        Assert.Contains("K2101/1 10.000", out)
        Assert.Contains("K2112/1 -0.050", out)
        Assert.Contains("K0001/1 10.0120000000", out)
    End Sub

    <Fact>
    Public Sub LoadMetrolog_ReadsHeaderLinesDateAndColumns()
        NewWorkFolder()
        WriteCrLf("m.txt", "Part" & vbTab & "SHAFT", "Date" & vbTab & "2026-03-04 10:20:30", "Name" & vbTab & "n" & vbTab & "Axis",
                  "1" & vbTab & "DIA1" & vbTab & "D" & vbTab & "20.01" & vbTab & "20" & vbTab & "0.02" & vbTab & "-0.01" & vbTab & "R1")
        Dim dims As New clsInspections
        ' The converter's default columns, with a header line and a date line.
        Assert.True(dims.LoadMetrolog("1", "m.txt", "", "1", "Part", "K1001", "2|3|5|6|7|4|8", "Name|Axis|Nominal|UT|LT|Meas|Ref", "K2002||K2101|K2113|K2112|K2101|K2001", "2", "3"))
        Dim out As String() = Dfq(dims)
        Assert.Contains("K0100 1", out)
        Assert.Contains("K1001 SHAFT", out)
        Assert.Contains("K2001/1 DIA1", out)
        Assert.Contains("K2002/1 R1", out)
        Assert.Contains("K2101/1 20.000", out)
        Assert.Contains("K2113/1 0.020", out)
        Assert.Contains("K0001/1 20.0100000000", out)
        Assert.Contains("K0004/1 04.03.2026/10:20:30", out)
    End Sub

    <Fact>
    Public Sub LoadMetrolog_MissingFile_IsReportedAndGivesFalse()
        NewWorkFolder()
        Dim dims As New clsInspections
        Using MessageBoxCloser()
            Assert.False(dims.LoadMetrolog("1", "none.txt", "", "", "", "", "2|3|5|6|7|4|8", "", "", "", "1"))
        End Using
        Assert.Equal({"File none.txt does not exists!"}, Messages)
        Assert.Single(dims.Inspections)
    End Sub

    <Fact>
    Public Sub LoadXML01_ReadsTheSerializedInspection()
        NewWorkFolder()
        WriteCrLf("i.xml", "<clsInspection><InspDate>2026-03-04T10:20:30</InspDate>",
                  "<TraceFields><clsTraceField><Name>Part</Name><KField>K1001</KField><Value>HUB</Value></clsTraceField></TraceFields>",
                  "<Dimensions><clsDimension><Name>LEN1</Name><Axis>X</Axis><Nom>5</Nom><UT>0.1</UT><LT>-0.1</LT><Meas>5.03</Meas></clsDimension></Dimensions>",
                  "</clsInspection>")
        Dim dims As New clsInspections
        Assert.True(dims.LoadXML01("1", "i.xml"))
        Dim out As String() = Dfq(dims)
        Assert.Contains("K1001 HUB", out)
        Assert.Contains("K2001/1 LEN1", out)
        Assert.Contains("K2009/1 100", out)
        Assert.Contains("K2101/1 5.000", out)
        Assert.Contains("K0001/1 5.0300000000", out)
        Assert.Contains("K0004/1 04.03.2026/10:20:30", out)
    End Sub

    <Fact>
    Public Sub LoadOGPTXT_OneInspectionPerBlock()
        NewWorkFolder()
        WriteCrLf("r.prt", "RUN-A", "Name;Axis;Nom;UT;LT;Meas", "H1;D;4;0.01;-0.01;4.005", "", "RUN-B", "H1;D;4;0.01;-0.01;3.998")
        Dim dims As New clsInspections
        Assert.True(dims.LoadOGPTXT("1", "r.prt"))
        Assert.Equal(2, dims.Inspections.Count)
        Dim out As String() = Dfq(dims, 1)
        Assert.Contains("K0100 1", out)
        Assert.Contains("K0014/0 RUN-B", out)
        Assert.Contains("K2001/1 H1", out)
        Assert.Contains("K2113/1 0.010", out)
        Assert.Contains("K0001/1 3.9980000000", out)
    End Sub

    <Fact>
    Public Sub LoadCNCSiemens_ReadsSemicolonLines()
        NewWorkFolder()
        WriteCrLf("c.txt", "; cycle 977", "POS_X;X;100;0.05;-0.05;100.02", "ANG;A;45;0.1;-0.1;45.05")
        Dim dims As New clsInspections
        Assert.True(dims.LoadCNCSiemens("1", "c.txt"))
        Dim out As String() = Dfq(dims)
        Assert.Contains("K0100 2", out)
        Assert.Contains("K2001/1 POS_X", out)
        Assert.Contains("K0001/1 100.0200000000", out)
        Assert.Contains("K2009/2 200", out)
        Assert.Contains("K2101/2 45.000", out)
    End Sub

    <Fact>
    Public Sub LoadKlingelnberg_RowPerPartAndReferenceTolerances()
        NewWorkFolder()
        WriteCrLf("ref.txt", "fHa left;0;0.008;-0.008")
        WriteCrLf("k.csv", "Test #;GMS Machine;Shop order #;Customer;Part #;Serial #;Inspector;Date Time;fHa left;Fr",
                  "1;P40;SO-1;ACME;GEAR-3;S100;JD;2026-03-04 10:20:30;0.004;0.011",
                  "2;P40;SO-1;ACME;GEAR-3;S101;JD;2026-03-04 11:00:00;-0.002;0.009")
        Dim dims As New clsInspections
        Assert.True(dims.LoadKlingelnberg("1", "k.csv", "Test #|GMS Machine|Shop order #|Customer|Part #|Serial #|Inspector|Date Time", "||K0016||K1342|K0014||K1343", "ref.txt"))
        Assert.Equal(2, dims.Inspections.Count)
        Dim out As String() = Dfq(dims, 1)
        Assert.Contains("K0100 2", out)
        Assert.Contains("K1342 GEAR-3", out)
        Assert.Contains("K0014/0 S101", out)
        Assert.Contains("K2001/1 fHa left", out)
        Assert.Contains("K2113/1 0.008", out)
        Assert.Contains("K0001/1 -0.0020000000", out)
        Assert.Contains("K0004/1 04.03.2026/11:00:00", out)
        ' Fr is not in the reference file: no tolerances.
        Assert.DoesNotContain("K2113/2 0.000", out)
        Assert.Contains("K0001/2 0.0090000000", out)
    End Sub

    <Fact>
    Public Sub LoadMEA_PartColumnsOfTheLegend()
        NewWorkFolder()
        WriteCrLf("a.mea", "Nr;Descrizione;Matricola;Operatore;D1;D2", "1;FLANGE;M-55;ROSSI;12.5;;")
        Dim dims As New clsInspections
        Assert.True(dims.LoadMEA("1", "a.mea", "|Descrizione|Matricola|Operatore", "|K1002|K0053|K0014"))
        Dim out As String() = Dfq(dims)
        Assert.Contains("K0100 1", out)
        Assert.Contains("K1002 FLANGE", out)
        Assert.Contains("K0053/0 M-55", out)
        Assert.Contains("K0014/0 ROSSI", out)
        Assert.Contains("K2001/1 D1", out)
        Assert.Contains("K0001/1 12.5000000000", out)
    End Sub

    <Fact>
    Public Sub LoadCSVRGH_ParametersWithUnitAndDialogFields()
        NewWorkFolder()
        WriteCrLf("t.csv", "Parameter,Value,Unit", "Ra,0.812,um", "Rz,4.1,um")
        Dim dims As New clsInspections
        Assert.True(dims.LoadCSVRGH("1", "t.csv", "L-9", "PN-4", "BIANCHI"))
        Dim out As String() = Dfq(dims)
        Assert.Contains("K0100 2", out)
        Assert.Contains("K1001 PN-4", out)
        Assert.Contains("K0006/0 L-9", out)
        Assert.Contains("K0008/0 BIANCHI", out)
        Assert.Contains("K2001/2 Rz", out)
        Assert.Contains("K2142/1 um", out)
        Assert.Contains("K0001/1 0.8120000000", out)
        Assert.DoesNotContain(out, Function(l) l.StartsWith("K2113/"))
    End Sub
End Class
