''' <summary>
''' Runs the converter's command-line modules and the main window's macro and start paths end to end
''' through RunMain, then checks the files written to the output folder and the messages collected
''' from closed message boxes. Prepare sets up each case from the exchange text and its settings.
''' Each test either expects no message and the expected lines in the output, or expects exactly one
''' message and an empty output folder.
''' </summary>
Public Class ConverterTests
    <Fact>
    Public Sub DfqModuleWritesTheExchangeFileToDfq()
        ' POS1 lies in node 2 and refers to node 1.
        Dim outDir As String = Prepare(Exchange.Replace("2;0;0;;1;0;0", "2;0;0;;1;2;1"))
        RunMain({"/DFQ", "/PATH=" & outDir, "/FILE=shaft.dfq"})
        Assert.Empty(Messages)
        ' The pattern takes any DFQ name starting with shaft, and Single fails unless exactly one
        ' is written.
        Dim dfq As String = Directory.GetFiles(outDir, "shaft*.dfq").Single
        Dim text As String = File.ReadAllText(dfq)
        Assert.Contains("SHAFT-01", text)
        Assert.Contains("10.012", text)
        ' The edited row makes POS1 the second characteristic and gives it reference 1, written as
        ' K2031/2 1.
        Assert.Contains("K2031/2 1", File.ReadAllLines(dfq))
    End Sub

    <Fact>
    Public Sub FlrModuleWritesTheExchangeFileToFlr()
        Dim outDir As String = Prepare(Exchange)
        RunMain({"/FLR", "/PATH=" & outDir, "/FILE=shaft.flr"})
        Assert.Empty(Messages)
        Dim flr As String() = File.ReadAllLines(Path.Combine(outDir, "shaft.flr"))
        ' Only the lines after the first $END$ are compared, which are the two dimension rows and
        ' the closing $END$.
        Assert.Equal({"          ,DIAM1,0,D,10,0.05,-0.05,10.012,0,0",
                      "          ,POS1,0,TP,0,0.1,-99999,0.137,0,0",
                      "$END$"}, flr.Skip(Array.IndexOf(flr, "$END$") + 1))
    End Sub

    <Fact>
    Public Sub MissingExchangeFileEndsInTheCodesMessage()
        Dim outDir As String = Prepare(Exchange)
        ' What run.sh leaves when no exchange file was put there: the links of its names dangle.
        File.Delete("c:/Hexagon/FlexReport2/flexreport2.txt")
        RunMain({"/DFQ", "/PATH=" & outDir, "/FILE=shaft.dfq"})
        ' The path was deleted with forward slashes, but the message shows the backslash form.
        Assert.Equal({"Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!"}, Messages.ToArray)
        Assert.Empty(Directory.GetFiles(outDir))
    End Sub
End Class

Public Class MainWindowTests
    <Fact>
    Public Sub MacroImportsMergesAndExportsThenShowsTheMainWindow()
        ' Each loop pass writes an exchange copy that differs only in DIAM1's measured value,
        ' loads it and exports it as FLR.
        Dim outDir As String = Prepare(Exchange, "FLRKeyTF", "K1001")
        ' two FLR files of the same part, written by the library from two exchange files
        For Each pair As String() In {({"a.flr", "10.012"}), ({"b.flr", "10.021"})}
            Dim src As String = Path.Combine(outDir, pair(0) & ".txt")
            File.WriteAllText(src, Exchange.Replace("10.012", pair(1)))
            Dim d As New clsInspections
            d.LoadInspectionFromTXT(src, "1", 3, "", 0)
            d.ExportFLR(0, outDir, pair(0))
        Next
        Dim macro As String = Path.Combine(outDir, "m.mac")
        ' %1 is replaced by the /P1 value, so both imports and the export resolve inside outDir.
        File.WriteAllLines(macro, {"$ merge two readings", "IMPORTFLR %1/a.flr", "IMPORTFLR %1/b.flr", "MERGE", "EXPORTFLR %1/merged.flr"})
        Dim inspections As Integer = -1, rows As Integer = -1
        RunMain({"/MACRO=" & macro, "/P1=" & outDir},
                Sub(f)
                    inspections = modMain.myDims.Inspections.Count
                    rows = f.DataGridView2.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                End Sub)
        Assert.Empty(Messages)
        ' The merge leaves one inspection, and the two files' two dimensions each give 2 × 2 = 4
        ' grid rows.
        Assert.Equal(1, inspections)
        Assert.Equal(4, rows)
        Dim text As String = File.ReadAllText(Path.Combine(outDir, "merged.flr"))
        Assert.Contains("10.012", text)
        Assert.Contains("10.021", text)
    End Sub

    <Fact>
    Public Sub NoArgumentsOpensTheMainWindowWithTheLastInspection()
        ' LoadLastDimensions, together with the XML that WriteInspectionsXml saves, makes the
        ' window open with the saved inspection without any import.
        Prepare(Exchange, "LoadLastDimensions", "True")
        WriteInspectionsXml(Exchange)
        Dim names As New List(Of String)
        RunMain({}, Sub(f)
                        ' Every cell's shown text is collected, so the names are found whatever
                        ' column holds them.
                        For Each r As DataGridViewRow In f.DataGridView2.Rows
                            For Each c As DataGridViewCell In r.Cells
                                names.Add(CStr(c.FormattedValue))
                            Next
                        Next
                    End Sub)
        Assert.Empty(Messages)
        Assert.Contains("DIAM1", names)
        Assert.Contains("POS1", names)
    End Sub

    <Fact>
    Public Sub MissingLanguageFileEndsTheStartWithItsMessage()
        Dim outDir As String = Prepare(Exchange)
        Dim lang As String = Path.Combine(AppDir, "Lang.csv")
        ' The Finally block puts the language file back even when RunMain throws, so later tests
        ' still find it.
        File.Move(lang, lang & ".away")
        Try
            RunMain({"/DFQ", "/PATH=" & outDir, "/FILE=shaft.dfq"})
        Finally
            File.Move(lang & ".away", lang)
        End Try
        Assert.Equal({"Language file missing. Please reinstall!"}, Messages.ToArray)
        Assert.Empty(Directory.GetFiles(outDir))
    End Sub
End Class
