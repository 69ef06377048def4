''' <summary>
''' The jobs that run through the measuring host's stand-in (stubs/PCDLRN): a part program file
''' that the test writes is opened by writing its name in PCDLRN.active in the program's folder
''' (which also makes the FindWindow stand-in report the host's window); each test deletes it.
''' </summary>
Public Class HostJobsTests
    Implements IDisposable

    Private ReadOnly Active As String = Path.Combine(AppDir, "PCDLRN.active")

    ' A comment, a trace field, a size, an unmarked size, a position and a feature control frame
    ' position with datums A and B, in the stand-in's part program layout.
    Private Shared ReadOnly Program As String() = {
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

    ''' <summary>Writes the part program in the folder and makes it the active one.</summary>
    Private Function Open(ByVal folder As String, ByVal lines As String()) As String
        Dim prg As String = Path.Combine(folder, "SHAFT.PRG")
        File.WriteAllLines(prg, lines)
        File.WriteAllText(Active, prg & vbLf)
        Return prg
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Active)
    End Sub

    ' A feature control frame with condition 11 and its feature's size (DF), whose lower
    ' tolerance 0.02 is shown positive.
    Private Shared ReadOnly SizeFrame As String() = {
        "Command;184;FCF2;True;False",
        "Toggle;165;0;1",
        "Toggle;708;0;11",
        "Text;3;1;CIR3",
        "Value;708;0;POS",
        "Value;688;1;0.03",
        "Value;693;1;0.1",
        "Value;658;1;0",
        "Text;645;1;DF",
        "Value;646;1;12",
        "Value;647;1;11.99",
        "Value;648;1;0.05",
        "Value;649;1;0.02",
        "Value;769;1;11.99",
        "Value;768;1;11.99"}

    <Fact>
    Public Sub PcdToFlrWritesTheDimensionsOfTheActivePartProgram()
        Dim outDir As String = Prepare(Exchange)
        Dim prg As String = Open(outDir, Program.Concat(SizeFrame).ToArray)
        RunMain({"/PCD->FLR", "/PATH=" & outDir, "/FILE=shaft.flr"})
        Assert.Empty(Messages)
        ' the comment command's trace field comes fourth; the unmarked DIA2 gives no row
        Dim flr As String() = File.ReadAllLines(Path.Combine(outDir, "shaft.flr"))
        Assert.Equal({"C1=SHAFT-01", "C2=SN42", "C3=C", "C4=ORD-7", "C5=" & prg}, flr.Take(5))
        Assert.Equal({"$Bore check",
                      "          ,DIA1,0,D,20,0.05,-0.05,20.01,0,0",
                      "          ,LOC1,0,TP,0,0.1,0,0.04,1,0",
                      "          ,FCF1,0,POS,0,0.12,0,0.03,2,0",
                      "          ,FCF1,0,X,10,0,0,10.01,2,2",
                      "          ,FCF1,0,Y,5,0,0,4.995,2,2",
                      "          ,FCF2,0,POS,0,0.1,0,0.03,0,0",
                      "          ,FCF2,0,DF,12,0.05,-0.02,11.99,0,0",
                      "$END$"}, flr.Skip(Array.IndexOf(flr, "$END$") + 1))
    End Sub

    <Fact>
    Public Sub PcdModuleStopsWhenTheHostHasNoPartProgramOpen()
        Dim outDir As String = Prepare(Exchange)
        File.WriteAllText(Active, "")
        RunMain({"/PCD->FLR", "/PATH=" & outDir, "/FILE=shaft.flr"})
        Assert.Equal({myLang.GetV("MSG04")}, Messages)
        Assert.False(File.Exists(Path.Combine(outDir, "shaft.flr")))
    End Sub

    <Fact>
    Public Sub MainWindowLiveImportShowsTheDimensions()
        Dim outDir As String = Prepare(Exchange)
        Open(outDir, Program)
        Dim names As New List(Of String)
        RunMain({},
            Sub(m)
                m.lstModulesImport.SelectedIndex = ImportModes.PCDFile
                m.ButImportRun.PerformClick()
                For Each r As DataGridViewRow In m.DataGridView2.Rows
                    names.Add(r.Cells("Nome").Value & " " & r.Cells("Asse").Value & " " & r.Cells("Misurato").Value)
                Next
            End Sub)
        Assert.Empty(Messages)
        Assert.Equal({"DIA1 D 20.010", "LOC1 TP 0.040", "FCF1 POS 0.030", " X 10.010", " Y 4.995"}, names)
    End Sub

    <Fact>
    Public Sub CreateCommandButtonAddsItsCommandToTheActivePartProgram()
        Dim outDir As String = Prepare(Exchange)
        Dim prg As String = Open(outDir, Program)
        Using f As New frmSQL, closer As Timer = MessageBoxCloser()
            f.Show()
            f.butPCDMIS.PerformClick()
        End Using
        Assert.Equal({myLang.GetV("G36")}, Messages)
        Dim lines As String() = File.ReadAllLines(prg)
        Assert.Equal({"Command;12346;;True;False", "Text;2;0;SQL_EXPORT", "Text;195;1;Main",
                      "Text;152;1;C:\Hexagon\FlexReport2\FlexReport2.bas", "Text;133;1;MODE",
                      "Text;134;1;""SQL"""}, lines.Skip(Array.IndexOf(lines, "Command;12346;;True;False")))
    End Sub

    ''' <summary>The batch import of two part programs: the main window lists both, and the
    ''' second one shows its own deviation and out-of-tolerance value. A third one that is missing
    ''' ends the run with its error. The dialog's button is changed on its own thread, which the
    ''' cross-thread check, turned on, shows.</summary>
    <Fact>
    Public Sub BatchImportCalculatesEachPartProgram()
        Dim outDir As String = Prepare(Exchange)
        File.WriteAllText(Active, "")
        For Each p As String() In {({"A", "20.01"}), ({"B", "20.2"})}
            File.WriteAllLines(Path.Combine(outDir, p(0) & ".PRG"), {"PartName;" & p(0), "Command;1202;DIA1;True;True", "Dimension;D;0;20;" & p(1) & ";0.05;0.05;0;0;0"})
        Next
        Dim rows As New List(Of String), clicked As Boolean
        Try
            RunMain({},
                Sub(m)
                    Using MessageBoxCloser(Sub(f)
                                               Dim b As frmI_PCDBatch = TryCast(f, frmI_PCDBatch)
                                               If b Is Nothing OrElse Not b.Visible OrElse clicked Then Exit Sub
                                               clicked = True
                                               b.DataSet1.Tables(0).Rows.Add("A.PRG", outDir)
                                               b.DataSet1.Tables(0).Rows.Add("B.PRG", outDir)
                                               b.DataSet1.Tables(0).Rows.Add("C.PRG", outDir)
                                               Control.CheckForIllegalCrossThreadCalls = True
                                               b.Button2.PerformClick()
                                           End Sub)
                        m.lstModulesImport.SelectedIndex = ImportModes.PCDBatch
                        m.ButImportRun.PerformClick()
                    End Using
                    rows.Add(String.Join(" ", m.stLab2.Text.Split(" "c).Take(3)))
                    m.TreeView1.SelectedNode = m.TreeView1.Nodes(0).Nodes(1)
                    For Each r As DataGridViewRow In m.DataGridView2.Rows
                        rows.Add(r.Cells("Nome").Value & " " & r.Cells("Misurato").Value & " " & r.Cells("Deviazione").Value & " " & r.Cells("OOT").Value)
                    Next
                    rows.Add(m.TreeView1.Nodes(0).Nodes.Count & " programs")
                End Sub)
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
        Assert.Contains("C.PRG", Messages.Single)
        Assert.Equal({"Inspections : 2", "DIA1 20.200 0.200 0.150", "2 programs"}, rows)
    End Sub
End Class
