''' <summary>
''' The live import through the measuring host's stand-in (stubs/PCDLRN): a part program file
''' that the test writes, opened in the stand-in, read by the library.
''' </summary>
Public Class HostTests

    ' A comment, a trace field, a size, an unmarked size, a position and a feature control frame
    ' position with datums A and B, in the stand-in's part program layout.
    Private Shared ReadOnly PartProgram As String() = {
        "PartName;SHAFT-01",
        "SerialNumber;SN42",
        "RevisionNumber;C",
        "MinusTolerancesShowNegative;False",
        "Command;170;;True;False",
        "Toggle;190;0;2",
        "Text;189;1;Bore check",
        "Command;191;;True;False",
        "Text;257;0;K0053",
        "Text;1072;0;Order",
        "Text;258;0;ORD-7",
        "Command;1202;DIA1;True;True",
        "Text;3;1;CIR1",
        "Dimension;D;0;20;20.01;0.05;0.05;0;0;0",
        "Command;1202;DIA2;False;True",
        "Text;3;1;CIR9",
        "Dimension;D;0;30;30.5;0.05;0.05;0;0;0",
        "Command;1209;LOC1;True;True",
        "Text;3;1;CIR1",
        "Dimension;TP;0;0;0.04;0.1;0;0;0;0",
        "Command;184;FCF1;True;False",
        "Toggle;165;0;1",
        "Toggle;708;0;2",
        "Text;3;1;CIR2",
        "Text;703;1;A",
        "Text;703;2;B",
        "Value;708;0;POS",
        "Value;685;1;1:CIR2",
        "Value;688;1;0.03",
        "Value;693;1;0.1",
        "Value;658;1;0.02",
        "Text;690;1;X",
        "Text;690;2;Y",
        "Value;691;1;10",
        "Value;692;1;10.01",
        "Value;691;2;5",
        "Value;692;2;4.995"}

    ''' <summary>
    ''' Writes the part program in a new folder and makes it the open one of the stand-in.
    ''' </summary>
    Friend Shared Function OpenPartProgram(lines As String()) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "pcdtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        Dim prg As String = Path.Combine(folder, "SHAFT.PRG")
        File.WriteAllLines(prg, lines)
        Dim hostFolder As String = Path.GetDirectoryName(GetType(PCDLRN.HostApplication).Assembly.Location)
        File.WriteAllText(Path.Combine(hostFolder, "PCDLRN.active"), prg & vbLf)
        Return folder
    End Function

    ''' <summary>
    ''' /PCD->FLR: the import of the active part program, read back from the exchange file and
    ''' exported to an FLR; the unmarked command gives no row.
    ''' </summary>
    <Fact>
    Public Sub LiveImport_ExportsTheMarkedDimensionsToFLR()
        Dim folder As String = OpenPartProgram(PartProgram)
        Dim dims As New clsInspections
        Dim tmp As String = Path.Combine(folder, "flexreport2.txt")
        Assert.True(dims.LoadInspectionFromPCD("1", False, 0, tmp, 0))
        Assert.True(dims.LoadInspectionFromTXT(tmp, "1", 3, "", 0.0))
        Assert.True(dims.ExportFLR(0, folder, "run.flr"))

        Dim flr As String() = File.ReadAllLines(Path.Combine(folder, "run.flr"))
        Assert.Equal({"C1=SHAFT-01", "C2=SN42", "C3=C", "C4=ORD-7", "C5=" & Path.Combine(folder, "SHAFT.PRG")}, flr.Take(5))
        Assert.Equal({"$Bore check",
                      "          ,DIA1,0,D,20,0.05,-0.05,20.01,0,0",
                      "          ,LOC1,0,TP,0,0.1,0,0.04,1,0",
                      "          ,FCF1,0,POS,0,0.12,0,0.03,2,0",
                      "          ,FCF1,0,X,10,0,0,10.01,2,2",
                      "          ,FCF1,0,Y,5,0,0,4.995,2,2",
                      "$END$"}, flr.Skip(Array.IndexOf(flr, "$END$") + 1))
    End Sub

    ''' <summary>
    ''' The batch import: LoadPP opens a part program in the host, and the import reads that one,
    ''' not the program that was active before.
    ''' </summary>
    <Fact>
    Public Sub LoadPP_MakesTheOpenedProgramTheOneImported()
        Dim folder As String = OpenPartProgram(PartProgram)
        Dim other As String = Path.Combine(folder, "FLANGE.PRG")
        File.WriteAllLines(other, {"PartName;FLANGE-9", "Command;1203;W1;True;True", "Dimension;D;0;8;8.02;0.1;0.1;0;0;0"})
        Dim dims As New clsInspections
        Assert.True(dims.LoadPP(folder & "\FLANGE.PRG"))
        Dim tmp As String = Path.Combine(folder, "flexreport2.txt")
        dims.LoadInspectionFromPCD("1", False, 0, tmp, 0)

        Dim lines As String() = File.ReadAllLines(tmp)
        Assert.Equal("K1002;PartName;FLANGE-9", lines(1))
        Assert.Equal("W1;D;;8;0.1;0;-0.1;8.02;1203;0;0;;1;0;0", lines.Last())
    End Sub
End Class
