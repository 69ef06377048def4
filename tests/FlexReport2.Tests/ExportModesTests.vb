''' <summary>
''' The main window's export modes, run from its Run button through their dialogs to their files,
''' the settings window's rule editors whose files the exports read, and Manipulate > Filter and
''' Re-order. The main window opens on the exchange file's inspection (DIAM1 in tolerance, POS1
''' out of tolerance); each dialog that shows is handed to onDialog once, message boxes are closed.
''' </summary>
Public Class ExportModesTests
    Private OutDir As String

    Private Sub Run(ByVal onMain As Action(Of frmMain), ByVal onDialog As Action(Of Form), Optional ByVal exchangeText As String = Exchange)
        OutDir = Prepare(exchangeText, "LoadLastDimensions", "True")
        WriteInspectionsXml(exchangeText)
        Dim seen As New List(Of Form)
        Try
            Using MessageBoxCloser(Sub(f)
                                       If Not TypeOf f Is frmMain AndAlso f.Visible AndAlso Not seen.Contains(f) Then
                                           seen.Add(f)
                                           onDialog(f)
                                       End If
                                   End Sub)
                RunMain({}, onMain)
            End Using
        Finally
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                f.Close()
            Next
        End Try
    End Sub

    Private Shared Sub Export(ByVal m As frmMain, ByVal mode As ExportModes)
        m.lstModulesExport.SelectedIndex = mode
        m.butExportRun.PerformClick()
    End Sub

    ''' <summary>The settings control of that name, its tab page selected as a click shows it.</summary>
    Private Shared Function Shown(ByVal f As Form, ByVal name As String) As Control
        Dim u As Control = f.Controls.Find(name, True).Single
        CType(u.Parent.Parent, TabControl).SelectedTab = u.Parent
        Return u
    End Function

    Private Shared Function Cells(ByVal file As String) As List(Of String)
        Using p As New OfficeOpenXml.ExcelPackage(New FileInfo(file))
            Return p.Workbook.Worksheets.SelectMany(Function(ws) ws.Cells.Select(Function(c) CStr(c.Text))).ToList
        End Using
    End Function

    ''' <summary>The dimension names that the main window's grid shows, after the calculations
    ''' that an import runs (the saved inspection holds none).</summary>
    Private Shared Function Names(ByVal m As frmMain) As String
        Return String.Join(",", m.DataGridView2.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("Nome").Value)))
    End Function

    Private Shared Sub Calculate()
        modMain.myDims.CalcDev(-1)
        modMain.myDims.CalcSL(-1)
        modMain.myDims.CalcOOT(-1)
    End Sub

    ''' <summary>The Excel01 editor of the settings window saves the rules beside the part program
    ''' of the FileName trace field, where the export dialog finds them. The editor saves only with
    ''' a template name; no file is at that path, so the export starts a new workbook.</summary>
    <Fact>
    Public Sub Excel01ExportWritesTheCellsOfItsRules()
        Dim prg As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".prg")
        Dim dst As String = ""
        Run(Sub(m)
                m.lstModulesExport.SelectedIndex = ExportModes.Excel01
                m.PreferencesToolStripMenuItem.PerformClick()
                Export(m, ExportModes.Excel01)
            End Sub,
            Sub(f)
                If TypeOf f Is frmSettings Then
                    Dim u As usrE_Excel01 = Shown(f, "usrE_Excel01")
                    u.DataSet1.Tables(0).Select("Nome = 'Part'")(0)("Cella") = "A1"
                    u.DataSet1.Tables(1).Rows(0)("Cella Mea") = "B2"
                    u.txtModelName.Text = Path.Combine(OutDir, "model.xlsx")
                    u.butSave.PerformClick()
                    f.Close()
                Else
                    Dim d As frmExcel01 = f
                    dst = Path.Combine(OutDir, "report.xlsx")
                    d.ComboBox3.Text = dst
                    d.OK_Button.PerformClick()
                End If
            End Sub, Exchange.Replace("#DIMENSIONS", ";FileName;" & prg & vbCrLf & "#DIMENSIONS"))
        Assert.Empty(Messages)
        Assert.True(File.Exists(Path.ChangeExtension(prg, ".Excel01.xml")))
        Assert.Equal({"SHAFT-01", "10.012"}, Cells(dst).Where(Function(s) s <> "").ToArray)
        ' the editor opens a rules file with its own write mode, also while it shows another one
        Dim rules As New DataSet
        rules.ReadXml(Path.ChangeExtension(prg, ".Excel01.xml"))
        rules.Tables(2).Rows(1)(1) = "1"
        rules.WriteXml(Path.ChangeExtension(prg, ".Excel01.xml"))
        Using f As New Form, u As New usrE_Excel01
            f.Controls.Add(u)
            f.Show()
            u.butOpen.PerformClick()
            Assert.Equal(1, u.comboWrtMode.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub Excel02RulesSavedInTheSettingsAreReadByTheExport()
        Dim dst As String = ""
        Run(Sub(m)
                m.lstModulesExport.SelectedIndex = ExportModes.Excel02
                m.PreferencesToolStripMenuItem.PerformClick()
                Export(m, ExportModes.Excel02)
            End Sub,
            Sub(f)
                If TypeOf f Is frmSettings Then
                    Dim u As usrE_Excel02 = Shown(f, "usrE_Excel02")
                    u.comboRules.Text = "X8"
                    u.CheckBoxSingle.Checked = True
                    u.CheckBoxCumulative.Checked = False
                    u.butSave.PerformClick()
                    f.Close()
                Else
                    Dim d As frmExcel02 = f
                    dst = Path.Combine(OutDir, "report.xlsx")
                    d.comboRules.SelectedItem = d.comboRules.Items.Cast(Of String).Single(Function(s) s.ToUpper = "X8")
                    d.comboDst.Text = dst
                    d.OK_Button.PerformClick()
                End If
            End Sub)
        Assert.Empty(Messages)
        Assert.Contains("10.012", Cells(dst))
    End Sub

    <Fact>
    Public Sub TextRulesSavedAndPreviewedInTheSettingsAreReadByTheExport()
        Dim dst As String = "", preview As String = "", oldPreview As String = ""
        Run(Sub(m)
                Calculate()
                m.lstModulesExport.SelectedIndex = ExportModes.TXT01
                m.PreferencesToolStripMenuItem.PerformClick()
                Export(m, ExportModes.TXT01)
            End Sub,
            Sub(f)
                If TypeOf f Is frmSettings Then
                    Dim u As usrE_Text01 = Shown(f, "usrE_Text01")
                    u.comboRules.Text = "T8"
                    u.txtHeaderMask.Text = "PART $K1001$"
                    u.txtDimLineMask.Text = "$NAME$=$MEA$"
                    u.txtFooter.Text = "OOT $OOT$ OF $NUM$"
                    u.butSave.PerformClick()
                    u.TabControl1.SelectedTab = u.butGenerate.Parent
                    u.butGenerate.PerformClick()
                    preview = u.txtPreview.Text
                    ' A rule file of an older kind: only the masks, four of them. The right-aligned
                    ' lower tolerance is wider than the tag and the one space before it.
                    Dim old As New DataSet
                    old.Tables.Add().Columns.Add("Masks")
                    For Each mask As String In {"PART", "$NAME$", " $LT$", "C $COMMENT$"}
                        old.Tables(0).Rows.Add(mask)
                    Next
                    old.WriteXml(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "OLD.Text01.xml"))
                    u.comboRules.Text = "OLD"
                    Using MessageBoxCloser()
                        u.butOpen.PerformClick()
                        u.butGenerate.PerformClick()
                    End Using
                    oldPreview = u.txtPreview.Text
                    f.Close()
                Else
                    Dim d As frmText01 = f
                    dst = Path.Combine(OutDir, "report.txt")
                    d.comboRules.SelectedItem = d.comboRules.Items.Cast(Of String).Single(Function(s) s.ToUpper = "T8")
                    d.comboDst.Text = dst
                    d.OK_Button.PerformClick()
                End If
            End Sub)
        Assert.Empty(Messages)
        Assert.Contains("DIAM1 10.012", preview)
        Assert.Equal({"PART", "DIAM1 ", "-0.050"}, oldPreview.Split({vbCrLf}, StringSplitOptions.None).Take(3))
        Dim lines As String() = File.ReadAllLines(dst)
        Assert.Equal("PART SHAFT-01", lines(0))
        Assert.Contains("DIAM1 10.012", lines)
        ' pattern mode 0 (the editor's default) keeps the width of each pattern
        Assert.Equal("OOT     1 OF     2", lines.Last(Function(l) l <> ""))
    End Sub

    <Fact>
    Public Sub QdsExportWritesTheFileOfItsSetting()
        Dim dst As String = ""
        Run(Sub(m)
                dst = Path.Combine(OutDir, "report.txt")
                modMain.AppSettings.SaveSetting("IOFMQDSExportName", dst)
                ' A culture with a decimal comma does not reach the comma-separated rows.
                Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
                Try
                    Export(m, ExportModes.IOFM_QDS)
                Finally
                    Threading.Thread.CurrentThread.CurrentCulture = culture
                End Try
            End Sub, Nothing)
        Assert.Empty(Messages)
        Assert.Contains("NAM =POS1", File.ReadAllText(dst))
        Assert.Contains("'D              ',     10.0000,      0.0500,     -0.0500,     10.0120,", File.ReadAllText(dst))
    End Sub

    <Fact>
    Public Sub AxesDictionarySavedInTheSettingsIsAppliedByTheLibrary()
        Run(Sub(m) m.PreferencesToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim u As usrGeneral = Shown(f, "usrGeneral")
                CType(u.Dict1.DataGridView1.DataSource, DataTable).Rows.Add("D", "DIA")
                u.butSave.PerformClick()
                f.Close()
            End Sub)
        Assert.Empty(Messages)
        modMain.myDims.ApplyDictionary(-1, Path.Combine(AppDir, "AxesDict.xml"))
        Assert.Equal("DIA", modMain.myDims.Inspections(0).Dimensions(0).Axis)
    End Sub

    <Theory>
    <InlineData(False, "POS1")>
    <InlineData(True, "")>
    Public Sub FilterKeepsTheDimensionsOutsideTheUsageLimits(ByVal filterOOT As Boolean, ByVal kept As String)
        Dim view As String = ""
        Run(Sub(m)
                Calculate()
                m.TreeView1.SelectedNode = m.TreeView1.Nodes(0).Nodes(0)
                m.OnToleranceUsageToolStripMenuItem.PerformClick()
                view = Names(m)
            End Sub,
            Sub(f)
                Dim d As frmFilter = f
                d.numUpper.Value = 50
                d.numLower.Value = 50
                d.RadioButton2.Checked = filterOOT
                d.RadioButton1.Checked = Not filterOOT
                d.OK_Button.PerformClick()
            End Sub)
        Assert.Equal(kept, view)
    End Sub

    <Fact>
    Public Sub ReorderPutsTheOutOfToleranceDimensionFirst()
        Dim view As String = ""
        Run(Sub(m)
                Calculate()
                m.TreeView1.SelectedNode = m.TreeView1.Nodes(0).Nodes(0)
                m.OnCriticityToolStripMenuItem.PerformClick()
                view = Names(m)
            End Sub,
            Sub(f) CType(f, frmSort).OK_Button.PerformClick())
        Assert.Equal("POS1,DIAM1", view)
    End Sub
End Class
