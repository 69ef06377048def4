''' <summary>
''' The converter's file modules (/QDS->DFQ, /MTR->DFQ, ...): a machine file written here, run
''' through modMain.main, and the DFQ (or QDS) it writes read back; one import through the main
''' window's dialog; a missing source file.
''' </summary>
Public Class LoaderModulesTests

    ''' <summary>Writes text as the source file name in a fresh output folder, runs
    ''' modMain.main(moduleArg /SRC= /PATH= /FILE=out.dfq) and returns the lines of each DFQ written,
    ''' in the order written.</summary>
    Private Shared Function Convert(ByVal moduleArg As String, ByVal name As String, ByVal text As String, ParamArray settings() As String) As String()()
        ' Settings arrive as name/value pairs and are applied by Prepare, which also resets
        ' everything else to the code's defaults. This lets a test steer how a module reads its
        ' input without leaking settings from an earlier test.
        Dim outDir As String = Prepare(Exchange, settings)
        Dim src As String = Path.Combine(outDir, name)
        ' In the test texts "|" stands for a line break, so each input file fits in one string.
        ' "||" gives an empty line, as in PrtToOneDfqPerRun's input between its two runs.
        File.WriteAllText(src, text.Replace("|", vbCrLf))
        RunMain({moduleArg, "/SRC=" & src, "/PATH=" & outDir, "/FILE=out.dfq"})
        ' The message-box closer stores every box's text in Messages. Any text found here means
        ' the module reported a problem, as the missing-file test shows for an absent source.
        Assert.Empty(Messages)
        ' Every file in the folder whose name starts with "out" and ends in .dfq counts. This
        ' includes extra files written by modules that split their input. Sorting by path gives a
        ' fixed order for tests that index the result.
        Return Directory.GetFiles(outDir, "out*.dfq").OrderBy(Function(f) f).Select(Function(f) File.ReadAllLines(f)).ToArray
    End Function

    ''' <summary>Writes a file where the code opens a fixed Windows path of the install folder,
    ''' under its name with slashes (what File.Open maps it to).</summary>
    Private Shared Sub WriteFixedPath(ByVal windowsPath As String, ByVal text As String)
        ' The install folder must be laid out before writing, so that the mixed-case folder
        ' spellings and the backslash-named file links already exist.
        LayOutInstallFolder()
        ' Backslashes are ordinary name characters here, so the path is written with slashes. The
        ' spelling links send it into the one real folder, where the backslash-named link the code
        ' opens also reaches it.
        File.WriteAllText(windowsPath.Replace("\", "/"), text.Replace("|", vbCrLf))
    End Sub

    <Fact>
    Public Sub QdsToDfq()
        ' The input has header lines A= and D=, then an $ELE block for CIR1 with one row per axis.
        ' The asserts expect A= as K1001 and D= as K0014/0. Each axis becomes a characteristic
        ' named element-axis. The upper tolerance 0.0500 is printed as 0.050 and the measured
        ' 10.012 as 10.0120000000.
        Dim dfq As String() = Convert("/QDS->DFQ", "r.txt", "A=BRACKET|D='SN7'|$ELE (NAM =CIR1,TYP=EVA, FLD = ($S,$A))|'D              ',     10.0000,      0.0500,     -0.0500,     10.0120,' '|'X              ',      5.0000,      0.1000,     -0.1000,      4.9500,' '|$END").Single
        Assert.Contains("K1001 BRACKET", dfq)
        Assert.Contains("K0014/0 SN7", dfq)
        Assert.Contains("K2001/1 CIR1-D", dfq)
        Assert.Contains("K2001/2 CIR1-X", dfq)
        Assert.Contains("K2113/1 0.050", dfq)
        Assert.Contains("K0001/1 10.0120000000", dfq)
    End Sub

    <Fact>
    Public Sub MetrologToDfq()
        Dim t As String = vbTab
        ' The header settings name the Part line for K1001 and give 2 for the date, which is the
        ' file's second line. The asserts expect 2026-03-04 10:20:30 written as
        ' 04.03.2026/10:20:30, the lower tolerance -0.01 as -0.010, and the row's last field R1 as
        ' K2002/1.
        Dim dfq As String() = Convert("/MTR->DFQ", "m.txt", "Part" & t & "SHAFT|Date" & t & "2026-03-04 10:20:30|Nr" & t & "Name|1" & t & "DIA1" & t & "D" & t & "20.01" & t & "20" & t & "0.02" & t & "-0.01" & t & "R1",
                                      "MetrologHdrLines", "1", "MetrologHdrTFNames", "Part", "MetrologHdrKFields", "K1001", "MetrologHdrDateTime", "2").Single
        Assert.Contains("K1001 SHAFT", dfq)
        Assert.Contains("K2001/1 DIA1", dfq)
        Assert.Contains("K2002/1 R1", dfq)
        Assert.Contains("K2112/1 -0.010", dfq)
        Assert.Contains("K0001/1 20.0100000000", dfq)
        Assert.Contains("K0004/1 04.03.2026/10:20:30", dfq)
    End Sub

    <Fact>
    Public Sub Xml01ToDfq()
        ' The trace field's KField element chooses the K key its value is written under, here
        ' K1001 for HUB. The Meas value 5.03 is written with ten decimals.
        Dim dfq As String() = Convert("/XML01->DFQ", "i.xml", "<clsInspection><InspDate>2026-03-04T10:20:30</InspDate>" &
            "<TraceFields><clsTraceField><Name>Part</Name><KField>K1001</KField><Value>HUB</Value></clsTraceField></TraceFields>" &
            "<Dimensions><clsDimension><Name>LEN1</Name><Axis>X</Axis><Nom>5</Nom><UT>0.1</UT><LT>-0.1</LT><Meas>5.03</Meas></clsDimension></Dimensions></clsInspection>").Single
        Assert.Contains("K1001 HUB", dfq)
        Assert.Contains("K2001/1 LEN1", dfq)
        Assert.Contains("K0001/1 5.0300000000", dfq)
        Assert.Contains("K0004/1 04.03.2026/10:20:30", dfq)
    End Sub

    <Fact>
    Public Sub PrtToOneDfqPerRun()
        ' Each block starts with a run name followed by semicolon-separated dimension rows. The
        ' two blocks give two files, and each run's name becomes K0014/0 of its own file.
        Dim dfqs As String()() = Convert("/PRT->DFQ", "r.prt", "RUN-A|H1;D;4;0.01;-0.01;4.005||RUN-B|H1;D;4;0.01;-0.01;3.998")
        Assert.Equal(2, dfqs.Length)
        Assert.Contains("K0014/0 RUN-A", dfqs(0))
        Assert.Contains("K0001/1 4.0050000000", dfqs(0))
        Assert.Contains("K0014/0 RUN-B", dfqs(1))
        Assert.Contains("K0001/1 3.9980000000", dfqs(1))
    End Sub

    <Fact>
    Public Sub CncSiemensToDfq()
        ' The leading line starting with ";" yields no characteristic; only POS_X is expected as
        ' characteristic 1. Its nominal 100 is written with three decimals as K2101/1.
        Dim dfq As String() = Convert("/CNCSiemens->DFQ", "c.txt", "; cycle 977|POS_X;X;100;0.05;-0.05;100.02").Single
        Assert.Contains("K2001/1 POS_X", dfq)
        Assert.Contains("K2101/1 100.000", dfq)
        Assert.Contains("K0001/1 100.0200000000", dfq)
    End Sub

    <Fact>
    Public Sub KlingelnbergToDfqWithItsReferenceFile()
        ' The reference file holds one line per column name with tolerances. The module opens it
        ' at a fixed path whose spelling only the links of LayOutInstallFolder resolve.
        WriteFixedPath("C:\Hexagon\Flexreport2\Klingelnberg_ref.txt", "fHa left;0;0.008;-0.008")
        ' The header row names the columns, and each of the two data rows becomes its own file.
        ' The asserts check the second one: Part # goes to K1342, Serial # to K0014/0, and fHa
        ' left's -0.002 becomes characteristic 1 with the reference limits 0.008 and -0.008.
        Dim dfqs As String()() = Convert("/Klingelnberg->DFQ", "k.csv", "Test #;GMS Machine;Shop order #;Customer;Part #;Serial #;Inspector;Date Time;fHa left;Fr|" &
                                         "1;P40;SO-1;ACME;GEAR-3;S100;JD;2026-03-04 10:20:30;0.004;0.011|2;P40;SO-1;ACME;GEAR-3;S101;JD;2026-03-04 11:00:00;-0.002;0.009")
        Assert.Equal(2, dfqs.Length)
        Assert.Contains("K1342 GEAR-3", dfqs(1))
        Assert.Contains("K0014/0 S101", dfqs(1))
        Assert.Contains("K2113/1 0.008", dfqs(1))
        Assert.Contains("K2110/1 -0.008", dfqs(1))
        Assert.Contains("K0001/1 -0.0020000000", dfqs(1))
        Assert.Contains("K0004/1 04.03.2026/11:00:00", dfqs(1))
        ' Fr has no line in the reference file: no tolerances
        Assert.DoesNotContain(dfqs(1), Function(l) l.StartsWith("K2113/2"))
    End Sub

    <Fact>
    Public Sub MeaToDfq()
        ' The header names the trace columns, and the column after them, D1, becomes
        ' characteristic 1. The asserts expect Descrizione under K1002 and Matricola under
        ' K0053/0.
        Dim dfq As String() = Convert("/MEA->DFQ", "a.mea", "Nr;Descrizione;Matricola;Operatore;D1|1;FLANGE;M-55;ROSSI;12.5").Single
        Assert.Contains("K1002 FLANGE", dfq)
        Assert.Contains("K0053/0 M-55", dfq)
        Assert.Contains("K2001/1 D1", dfq)
        Assert.Contains("K0001/1 12.5000000000", dfq)
    End Sub

    <Fact>
    Public Sub TaylorHobsonCsvToDfqWithLotPartAndOperatorOfItsSideFile()
        ' The side file's key=value lines give the lot, part number and operator. They are
        ' expected under K0006/0, K1001 and K0008/0.
        WriteFixedPath("C:\Hexagon\FlexReport2\CSV_TaylorHobson.txt", "Lot=L-9|PartNumber=PN-4|Operator=BIANCHI")
        ' Each Parameter,Value,Unit row becomes a characteristic, with its unit under K2142/1.
        Dim dfq As String() = Convert("/CSVTaylorHobson->DFQ", "t.csv", "Parameter,Value,Unit|Ra,0.812,um").Single
        Assert.Contains("K1001 PN-4", dfq)
        Assert.Contains("K0006/0 L-9", dfq)
        Assert.Contains("K0008/0 BIANCHI", dfq)
        Assert.Contains("K2001/1 Ra", dfq)
        Assert.Contains("K0001/1 0.8120000000", dfq)
        Assert.Contains("K2142/1 um", dfq)
        ' The rows carry no limits, so no characteristic may get an upper-tolerance line.
        Assert.DoesNotContain(dfq, Function(l) l.StartsWith("K2113/"))
    End Sub

    ''' <summary>A gear report table: cells Row/Col whose text is the Value of the second child
    ''' four levels down, the table being child 5 of child 0 of child 7 of its frame.</summary>
    Private Shared Function GearFrame(ParamArray cells() As String) As String
        Dim t As String = ""
        For i As Integer = 0 To cells.Length - 1 Step 3
            ' Cells come in triples of Row, Col and text. The text sits in the Value attribute of
            ' v, the second child of t, four levels below C.
            t &= "<C Row=""" & cells(i) & """ Col=""" & cells(i + 1) & """><a><b><c><t><x/><v Value=""" & cells(i + 2) & """/></t></c></b></a></C>"
        Next
        ' Seven empty siblings put g at child index 7 of F. Five more put T at child 5 of h, which
        ' is child 0 of g.
        Return "<F>" & String.Concat(Enumerable.Repeat("<n/>", 7)) & "<g><h>" & String.Concat(Enumerable.Repeat("<n/>", 5)) & "<T>" & t & "</T></h></g></F>"
    End Function

    <Fact>
    Public Sub PcdGearReportToQds()
        ' The import setting is stored exactly as given. The module takes no /SRC, so source and
        ' target both come from the settings below.
        Dim outDir As String = Prepare(Exchange, "PCDGearTFImport", "1|0|0|0|0|0")
        Dim frames(18) As String
        ' Nineteen filler frames carry "-" in column 10 of rows 0 to 2; only frames 16 and 18 are
        ' replaced with real data.
        For i As Integer = 0 To 18
            frames(i) = GearFrame("0", "10", "-", "1", "10", "-", "2", "10", "-")
        Next
        ' Frame 16 carries the part label in column 0 and its value GEAR-9 in column 2 of row 0.
        frames(16) = GearFrame("0", "0", "Part", "0", "2", "GEAR-9")
        ' with an empty cell (no text inside) for fHa_L_2, which gives no dimension
        frames(18) = GearFrame("0", "10", "±12", "0", "7", "5", "1", "10", "20", "2", "10", "10").Replace("<T>", "<T><C Row=""0"" Col=""5""/>")
        Dim src As String = Path.Combine(outDir, "ph.xml")
        File.WriteAllText(src, "<Root><Page><Shapes><FrameShapeCollection>" & String.Concat(frames) & "</FrameShapeCollection></Shapes></Page></Root>")
        Dim qds As String = Path.Combine(outDir, "gear.txt")
        ' The paths must be saved to disk before main runs, since main reads the settings file,
        ' not this in-memory state.
        modMain.AppSettings.SaveSetting("PCDGearProfileHelix", src)
        modMain.AppSettings.SaveSetting("IOFMQDSExportName", qds)
        modMain.AppSettings.SaveSettings()
        RunMain({"/PCDGear->QDS"})
        Assert.Empty(Messages)
        Dim lines As String() = File.ReadAllLines(qds)
        Assert.Contains("$ELE (NAM =fHa_L_1,TYP=EVA, FLD = ($S,$A,$B,$C,$D,$f,$v,$G,$Z,$K,$o))", lines)
        ' lines(1) is the row right after the $ELE header, so that header is expected as the
        ' file's first line.
        Assert.StartsWith("'X              ',      0.0000,      0.0120,     -0.0120,      0.0050,", lines(1))
        Assert.DoesNotContain(lines, Function(l) l.Contains("fHa_L_2"))
    End Sub

    <Fact>
    Public Sub MainWindowImportsThroughTheDialog()
        Dim outDir As String = Prepare(Exchange, "LoadLastDimensions", "False")
        Dim src As String = Path.Combine(outDir, "c.txt")
        File.WriteAllText(src, "POS_X;X;100;0.05;-0.05;100.02" & vbCrLf & "POS_Y;Y;50;0.05;-0.05;49.97")
        Dim names As New List(Of String)
        ' ImportData shows the dialog modally and does not return until it closes. The inner timer
        ' keeps ticking inside that modal loop, fills in the file name and presses OK.
        RunMain({}, Sub(f)
                        Using MessageBoxCloser(Sub(d)
                                                   If TypeOf d Is frmI_CNCSiemens AndAlso d.Visible Then
                                                       CType(d, frmI_CNCSiemens).comboFN.Text = src
                                                       CType(d, frmI_CNCSiemens).OK_Button.PerformClick()
                                                   End If
                                               End Sub)
                            f.ImportData(ImportModes.CNCSiemens)
                        End Using
                        ' The grid is read after the import returns and before RunMain closes the
                        ' main window. The measured 49.97 is expected as "49.970".
                        For Each r As DataGridViewRow In f.DataGridView2.Rows
                            For Each c As DataGridViewCell In r.Cells
                                names.Add(CStr(c.FormattedValue))
                            Next
                        Next
                    End Sub)
        Assert.Empty(Messages)
        Assert.Contains("POS_X", names)
        Assert.Contains("49.970", names)
        ' Confirming the dialog must store the chosen file as the last one used.
        Assert.Equal(src, modMain.AppSettings.GetSetting("CNCSiemensLastFile"))
    End Sub

    <Fact>
    Public Sub MissingSourceFileIsReportedAndNothingWritten()
        Dim outDir As String = Prepare(Exchange)
        Dim src As String = Path.Combine(outDir, "none.mea")
        ' No /FILE is given, since the run is expected to stop at the missing source.
        RunMain({"/MEA->DFQ", "/SRC=" & src, "/PATH=" & outDir})
        ' Exactly one message is allowed, and its text is compared verbatim.
        Assert.Equal({"File does not exists : " & src}, Messages.ToArray)
        ' No file of any name may be left in the output folder.
        Assert.Empty(Directory.GetFiles(outDir))
    End Sub
End Class
