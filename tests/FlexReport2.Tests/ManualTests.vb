''' <summary>
''' Manual data collection (frmDFQInspectionPlan) on an inspection plan the test writes: a diameter
''' 10 -0.05/+0.05 (characteristic 1) and a visual check (characteristic 2, attribute).
''' </summary>
Public Class ManualTests
    ''' <summary>
    ''' K0100 2 declares two characteristics. Characteristic 1 has nominal 10 with limits -0.05 and
    ''' +0.05. K2004/2 1 makes characteristic 2 the attribute one. Each line ends in CRLF, so the
    ''' closed DFQ can be checked to begin with this exact text.
    ''' </summary>
    Private Const Plan As String =
        "K0100 2" & vbCrLf & "K1001 SHAFT-01" & vbCrLf & "K1002 Albero" & vbCrLf &
        "K2001/1 D1" & vbCrLf & "K2002/1 Diametro" & vbCrLf & "K2003/1 10" & vbCrLf & "K2004/1 0" & vbCrLf &
        "K2101/1 10" & vbCrLf & "K2112/1 -0.05" & vbCrLf & "K2113/1 0.05" & vbCrLf &
        "K2001/2 V1" & vbCrLf & "K2002/2 Visivo" & vbCrLf & "K2003/2 10" & vbCrLf & "K2004/2 1" & vbCrLf

    ''' <summary>
    ''' This is set when the scenario throws inside the timer. The plan form still gets closed so
    ''' main can return, and Run then rethrows the failure on the test's thread.
    ''' </summary>
    Private Failure As Exception

    ''' <summary>Settings with the plans folder (holding shaft.dfq) and the DFQ folder, lots of 3;
    ''' returns the DFQ folder.</summary>
    Private Function PreparePlan() As String
        ' Plans go into a fresh temp folder, so each test reads its own shaft.dfq.
        Dim plans As String = Path.Combine(Path.GetTempPath(), "fr2plans_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(plans)
        File.WriteAllText(Path.Combine(plans, "shaft.dfq"), Plan)
        ' Lots of 3 match the three readings each characteristic receives in the first test.
        Dim outDir As String = Prepare(Exchange, "DFQInspectionPlansPath", plans, "DFQ_LastLotSize", "3")
        ' DFQPath is saved only after Prepare, because Prepare resets all settings to their
        ' defaults.
        modMain.AppSettings.SaveSetting("DFQPath", outDir)
        modMain.AppSettings.SaveSettings()
        Return outDir
    End Function

    ''' <summary>Runs modMain.main(args) while a timer answers the new task dialog (order ORD7),
    ''' the close dialog and message boxes, and gives the plan form, once shown, to the scenario.
    ''' </summary>
    Private Sub Run(ByVal args() As String, ByVal scenario As Action(Of frmDFQInspectionPlan), Optional ByVal onMain As Action(Of frmMain) = Nothing)
        ' The order ORD7 typed here later appears in the DFQ's file name and as K0053/1.
        Dim t As Timer = MessageBoxCloser(Sub(f)
                                              If TypeOf f Is frmDFQNewTask AndAlso f.Visible Then
                                                  CType(f, frmDFQNewTask).txtOrder.Text = "ORD7"
                                                  CType(f, frmDFQNewTask).OK_Button.PerformClick()
                                              ElseIf TypeOf f Is frmDFQClose AndAlso f.Visible Then
                                                  CType(f, frmDFQClose).Button1.PerformClick()
                                              End If
                                          End Sub)
        ' a Timer does not tick again while its Tick runs: the scenario has its own
        Dim s As New Timer With {.Interval = 300}
        ' The timer polls every 300 ms until the plan form is visible. It then stops itself so the
        ' scenario runs exactly once.
        AddHandler s.Tick,
            Sub()
                Dim p As frmDFQInspectionPlan = Application.OpenForms.OfType(Of frmDFQInspectionPlan).FirstOrDefault
                If p Is Nothing OrElse Not p.Visible Then Exit Sub
                s.Stop()
                Try
                    ' The new task dialog opens modally. The other timer keeps ticking in its loop
                    ' and answers it before the scenario starts.
                    p.butNewTask.PerformClick()
                    scenario(p)
                Catch ex As Exception
                    Failure = ex
                End Try
                ' Insertion windows and the plan form are closed even after a failure, so main can
                ' return and the finally block runs.
                For Each w As frmDFQInsertion In Application.OpenForms.OfType(Of frmDFQInsertion).ToList
                    w.Close()
                Next
                p.Close()
            End Sub
        s.Start()
        Try
            RunMain(args, onMain)
        Finally
            ' Both timers are disposed so they cannot touch forms in later tests.
            t.Dispose()
            s.Stop()
            s.Dispose()
        End Try
        If Failure IsNot Nothing Then Throw New Exception("scenario failed", Failure)
    End Sub

    Private Shared Function Insertion(ByVal p As frmDFQInspectionPlan) As frmDFQInsertion
        p.butInsert.PerformClick()
        ' Last picks the insertion window that the click just opened.
        Return Application.OpenForms.OfType(Of frmDFQInsertion).Last
    End Function

    <Fact>
    Public Sub ManualTaskIsClosedToADfqWithItsReadings()
        Dim outDir As String = PreparePlan()
        ' Without Tools.xml, this run sees no gauge list left behind by the gauge test.
        File.Delete(Path.Combine(AppDir, "Tools.xml"))
        Dim marks As New List(Of Drawing.Color)
        Run({"/Manual"},
            Sub(p)
                Dim ins As frmDFQInsertion = Insertion(p)
                For Each v As String In {"10.02", "10.08", "9.99"}
                    ins.txtInput.Text = v
                    ins.Button1.PerformClick()
                    ' the last reading of a characteristic moves on to the next one
                    If marks.Count < 2 Then marks.Add(ins.MeasDataGridView(3, marks.Count).Style.BackColor)
                Next
                ' The asserts expect pass, fail, pass on characteristic 2 as K0021/2 0, 1, 0.
                ins.butPass.PerformClick()
                ins.butFail.PerformClick()
                ins.butPass.PerformClick()
                ins.Close()
                p.butCloseTask.PerformClick()
            End Sub)
        Assert.Empty(Messages)
        Assert.Equal({Drawing.Color.LightGreen, Drawing.Color.Red}, marks)
        ' The closed task file is named after the plan and the order, ORD7.
        Dim text As String = File.ReadAllText(Directory.GetFiles(outDir, "shaft_ORD7_*.dfq").Single)
        Assert.StartsWith(Plan, text)
        ' Only the readings written after the plan text are compared.
        Dim values As String() = text.Substring(Plan.Length).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith("K0001") Or l.StartsWith("K0021")).ToArray
        ' Readings are expected with three decimals, 10.02 becoming 10.020. The first is marked
        ' LightGreen inside the limits 9.95 to 10.05, and 10.08, above 10.05, is marked Red.
        Assert.Equal({"K0001/1 10.020", "K0001/1 10.080", "K0001/1 9.990", "K0021/2 0", "K0021/2 1", "K0021/2 0"}, values)
        Assert.Contains("K0053/1 ORD7", text)
    End Sub

    <Fact>
    Public Sub GaugeReadingFromTheMainWindowIsMarkedOutOfTolerance()
        PreparePlan()
        Dim tools As New DataSet
        Dim tt As DataTable = tools.Tables.Add("Table1")
        tt.Columns.Add("Name") : tt.Columns.Add("ID") : tt.Columns.Add("Type")
        ' The gauge row's ID SY01 is what the keystrokes below type, and index 1 of the tool combo
        ' selects it.
        tt.Rows.Add("Manuale", "", "Manual")
        tt.Rows.Add("Calibro", "SY01", "Sylvac")
        tools.WriteXml(Path.Combine(AppDir, "Tools.xml"))
        Dim value As Object = Nothing
        Dim mark As Drawing.Color
        Dim done As Boolean = False
        Run({},
            Sub(p)
                Dim ins As frmDFQInsertion = Insertion(p)
                ins.comboTool.SelectedIndex = 1
                ' the gauge types its ID, Tab, the reading and Enter: a key down for Tab and Enter,
                ' a character for all but Tab (as the keyboard gives them)
                For Each c As Char In "SY01" & vbTab & "10.08" & vbCr
                    ' &H100 is WM_KEYDOWN and &H102 is WM_CHAR. Calling PreFilterMessage directly
                    ' hands the form the messages its message filter would see.
                    If c = vbTab Or c = vbCr Then p.PreFilterMessage(Message.Create(IntPtr.Zero, &H100, New IntPtr(AscW(c)), IntPtr.Zero))
                    If c <> vbTab Then p.PreFilterMessage(Message.Create(IntPtr.Zero, &H102, New IntPtr(AscW(c)), IntPtr.Zero))
                Next
                Dim until As Date = Now.AddSeconds(5)
                ' The wait ends when kblog is empty again, or after 5 seconds.
                Do While frmDFQInspectionPlan.kblog <> "" And Now < until
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Loop
                value = ins.MeasDataGridView(3, 0).Value
                mark = ins.MeasDataGridView(3, 0).Style.BackColor
                done = True
            End Sub,
            Sub(m)
                ' ImportData opens the plan form. The loop keeps the main window open while the
                ' scenario timer works, and stops when it finishes, fails, or after 60 seconds.
                m.ImportData(ImportModes.DFQInspPlan)
                Dim limit As Date = Now.AddSeconds(60)
                Do Until done Or Failure IsNot Nothing Or Now > limit
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Loop
            End Sub)
        ' The gauge list is removed so other tests do not see it.
        File.Delete(Path.Combine(AppDir, "Tools.xml"))
        Assert.Empty(Messages)
        Assert.Equal("10.080", value)
        Assert.Equal(Drawing.Color.Red, mark)
    End Sub
End Class
