' Runs the main form's export menu actions and several toolbar, tree-view and print-preview
' events, all working on the shared myDims object that holds the imported inspections. Each export
' opens its own options dialog, stops on Cancel, and on OK reads the paths and options from
' AppSettings before passing them to myDims. Exports that write to a fixed destination first loop
' on IsLocked, so the user can close the target and retry. Tree-view handlers keep each
' inspection's Enabled flag and the DataSetView tables in step with myDims. Menu toggles flip a
' display flag before calling RefreshView.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports DimsManager

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form


    Private Sub ExportExcel01()
        ' The dialog gets the index of the selected import module; the export below reads only
        ' AppSettings values under the Excel01 keys, not the dialog's fields.
        Dim tFrm As New frmExcel01
        tFrm.ImportMode = lstModulesImport.SelectedIndex
        Dim k As DialogResult = tFrm.ShowDialog
        '
        If k = DialogResult.Cancel Then Exit Sub
        '
        If k = DialogResult.OK Then
            ' Repeats until the destination can be opened for writing or the user presses Cancel,
            ' which aborts the whole export with nothing written.
            While IsLocked(AppSettings.GetSetting("Excel01LastDst"))
                If MsgBox(myLang.GetV("MSG03"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then Exit Sub
            End While
            Dim tInsp As clsInspection
            Dim i As Integer = 0
            ' i counts every inspection, enabled or not, so it is the position in
            ' myDims.Inspections. With three inspections where only the second is disabled,
            ' Excel01 is called with 0 and then 2.
            For Each tInsp In myDims.Inspections
                If tInsp.Enabled = True Then
                    myDims.Excel01(i, AppSettings.GetSetting("Excel01LastSrs"), AppSettings.GetSetting("Excel01LastRules"), AppSettings.GetSetting("Excel01LastDst"))
                    Threading.Thread.Sleep(5)
                End If
                i += 1
            Next
        End If
    End Sub

    Private Sub ExportExcel02()
        '
        Dim tFrm As New frmExcel02
        tFrm.ImportMode = lstModulesImport.SelectedIndex
        Dim k As DialogResult = tFrm.ShowDialog
        '
        If k = DialogResult.Cancel Then Exit Sub
        ' 
        If k = DialogResult.OK Then
            ' Load Rules file
            Dim tRules As New clsExcel02Rules
            ' When the rules file could not be loaded, nothing is exported.
            If Not myDims.LoadExcel02Rules(AppSettings.GetSetting("Excel02LastRules"), tRules) Then
                ' The G38 message has its % placeholder replaced by the rules file path, so the
                ' user sees which file failed to load.
                MessageBox.Show(Replace(myLang.GetV("G38"), "%", AppSettings.GetSetting("Excel02LastRules")), "FlexReport2 Rules file", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' A rules file that asks for neither single nor cumulative output would produce
            ' nothing, so the export stops here before any lock check or generation.
            If tRules.CreateSingle = False And tRules.CreateCumulative = False Then
                MessageBox.Show(myLang.GetV("MSG14"), "FlexReport2 rules file", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' 
            While IsLocked(AppSettings.GetSetting("Excel02LastDst"))
                If MsgBox(myLang.GetV("MSG03"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then Exit Sub
            End While
            '
            Dim tFlag02 As Boolean = myDims.Inspections.Count > 250

            ' With more than 250 inspections (251 or more) and single reports requested, the user
            ' only gets a performance warning; the export still continues afterwards.
            If tFlag02 = True Then
                If tRules.CreateSingle = True Then
                    MsgBox("Current inspections number : " & myDims.Inspections.Count & vbCrLf & vbCrLf & "Please consider disabling Single report generation as it may signficantly slow down the generation. Summary export by Rows gives maximum performance.", MsgBoxStyle.Information)
                End If
            End If

            '
            stLab1.Text = "Excel generation..."
            ' The form is repainted so the new status text shows before the long, blocking Excel02
            ' call starts.
            Me.Refresh()
            Cursor.Current = Cursors.WaitCursor
            '
            myDims.Excel02(-1, AppSettings.GetSetting("Excel02LastRules"), AppSettings.GetSetting("Excel02LastDst"), AppSettings.GetSetting("AnglesVisualization"))
            Cursor.Current = Cursors.Default
            stLab1.Text = myLang.GetV("STA04")
            '
            If tFrm.chkOpenFile.Checked = True Then
                ' The destination path is wrapped in double quotes so a path with spaces reaches
                ' the started program as one argument.
                Process.Start("Excel", Chr(34) & AppSettings.GetSetting("Excel02LastDst") & Chr(34))
            End If
        End If
    End Sub

    Private Sub ExportText01()
        Dim tFrm As New frmText01
        tFrm.ImportMode = lstModulesImport.SelectedIndex
        Dim k As DialogResult = tFrm.ShowDialog
        If k = DialogResult.Cancel Then Exit Sub
        ' 
        If k = DialogResult.OK Then
            ' Unlike the Excel exports, no lock check is made on the destination here; the stored
            ' open-file setting is passed through to Text01.
            myDims.Text01(0, AppSettings.GetSetting("Text01LastRules"), AppSettings.GetSetting("Text01LastDst"), AppSettings.GetSetting("Text01OpenFile"))
        End If
    End Sub

    Private Sub ExportFLR()
        Dim tFrm As New frmE_FLR
        tFrm.ImportMode = lstModulesImport.SelectedIndex
        Dim k As DialogResult = tFrm.ShowDialog
        If k = DialogResult.Cancel Then Exit Sub
        '
        If k = DialogResult.OK Then
            ' The single stored file setting is split into folder and file name, so a value such
            ' as "D\r.flr" is passed as "D" and "r.flr".
            myDims.ExportFLR(-1, Path.GetDirectoryName(AppSettings.GetSetting("FLRELastFile")), Path.GetFileName(AppSettings.GetSetting("FLRELastFile")))
        End If
    End Sub

    Private Sub ExportWebAPI()
        Dim tFrm As New frmE_WebAPI
        Dim k As DialogResult = tFrm.ShowDialog
        If k = DialogResult.Cancel Then Exit Sub
        '
        If k = DialogResult.OK Then
            Try
                ' The JSON is written to Out.json in the current working directory; any write
                ' error is caught and ignored, and the send below still happens.
                File.WriteAllText("Out.json", myDims.JSonOUT)
            Catch ex As Exception

            End Try

            myDims.WebAPI(0, AppSettings.GetSetting("WebApiEndPoint"), AppSettings.GetSetting("WebApiKey"), AppSettings.GetSetting("WebApiContentType"))
        End If
    End Sub

    Private Sub ExportIOFM_QDS()
        ' No dialog is shown for this export; it uses the export name already stored in settings.
        myDims.IOFM_QDS(0, AppSettings.GetSetting("IOFMQDSExportName"))
    End Sub

    Private Sub ExportSQL()
        ' With no imported inspections, the export is refused before any dialog opens.
        If myDims.Inspections.Count = 0 Then
            MsgBox("No measurement has been imported! Impossible to export...", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim tFrm As New frmSQL
        tFrm.ImportMode = lstModulesImport.SelectedIndex
        Dim k As DialogResult = tFrm.ShowDialog
        If k = DialogResult.Cancel Then Exit Sub
        If k = DialogResult.OK Then
            SQLHelper.ConnString = AppSettings.GetSetting("SQL_ConnString")
            ' The shared dataset is emptied before filling, so rows from an earlier export are not
            ' sent again, and it is emptied again after sending.
            SQLHelper.DS.Clear()
            myDims.ToSQLDataSet(0, SQLHelper.DS, 5, AppSettings.GetSetting("SQL_TFNames"))
            '
            SQLHelper.SendDSToSQL()
            SQLHelper.DS.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and cannot be opened for appending; a missing file
    ''' counts as not locked, because the export can create it.
    ''' </summary>
    Public Function IsLocked(ByVal fn As String) As Boolean
        Dim IsFileOpen As Boolean = My.Computer.FileSystem.FileExists(fn)
        If Not IsFileOpen Then Return False
        Dim sw As IO.StreamWriter
        Try
            ' Opening in append mode tests write access without truncating or changing the file's
            ' content.
            sw = New IO.StreamWriter(fn, True)
        Catch ex As Exception
            'file is locked
            Return True
        End Try
        sw.Close()
        'not locked
        Return False
    End Function

    Private Sub ButImportRun_Click(sender As Object, e As EventArgs) Handles ButImportRun.Click
        ' Import uses the module currently selected in the import list.
        ImportData(lstModulesImport.SelectedIndex)
    End Sub

    Private Sub butSettings_Click(sender As Object, e As EventArgs) Handles butSettings.Click
        ShowSettings(lstModulesImport.SelectedIndex, lstModulesExport.SelectedIndex)
        ' After the settings dialog closes, the language strings are applied again and the status
        ' bar is redrawn, in case either was changed there.
        StrLang()
        UpdateStatusBar(0)
    End Sub

    Private Sub InformazioniSuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformazioniSuToolStripMenuItem.Click
        Dim tfrm As New frmAboutBox
        tfrm.ShowDialog()
    End Sub

    Public Function PCDExists(Optional CheckForProgram As Boolean = True) As Boolean
        Dim bolfoundit As Boolean = True
        ' FindWindow looks for a top-level window with this class name and returns 0 when none
        ' exists.
        Dim strProgramName As String = "WilcoxAssociatesIncPC-DMISWndClass"
        Dim intWinID As Integer
        Dim strLpstring As String = Nothing
        '
        intWinID = CType(FindWindow(strProgramName, strLpstring), Integer)
        If intWinID = 0 Then
            bolfoundit = False
        End If
        '
        If bolfoundit = True Then
            ' Check if there is at least one program loaded
            Dim tObj As Object = CreateObject("PCDLRN.Application", "")
            ' When the window exists, the application's automation object is obtained through
            ' CreateObject and its PartPrograms count is checked. Passing CheckForProgram as False
            ' makes an open window enough on its own.
            If tObj.PartPrograms.Count = 0 And CheckForProgram = True Then
                bolfoundit = False
            End If
        End If
        '
        Return bolfoundit
    End Function

    Private Sub SaveInspectionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveInspectionsToolStripMenuItem.Click
        ' Save and load use the same fixed file in the application folder, so loading reads back
        ' what the last save wrote.
        SaveInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
    End Sub
    Private Sub LoadInspectionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadInspectionsToolStripMenuItem.Click
        LoadInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click
        ' The help file is given by name only, so it is resolved relative to the current
        ' directory.
        Help.ShowHelp(Me.ParentForm, "FlexReport2.chm", HelpNavigator.TableOfContents)
    End Sub

#Region "TreeView"
    ''' <summary>
    ''' Each context-menu toggle below flips one display flag, mirrors it in the menu checkmark and
    ''' fully refreshes the view.
    ''' </summary>
    Private Sub ctxShowNumber_Click(sender As Object, e As EventArgs) Handles ctxShowNumber.Click
        ShowNumber = Not ShowNumber
        ctxShowNumber.Checked = ShowNumber
        RefreshView(True)
    End Sub

    Private Sub ctxShowGraph_Click(sender As Object, e As EventArgs) Handles ctxShowGraph.Click
        ShowGraph = Not ShowGraph
        ctxShowGraph.Checked = ShowGraph
        RefreshView(True)
    End Sub

    Private Sub ctxShowTUS_Click(sender As Object, e As EventArgs) Handles ctxShowTUS.Click
        ShowTUS = Not ShowTUS
        ctxShowTUS.Checked = ShowTUS
        RefreshView(True)
    End Sub

    Private Sub ctxShowCRI_Click(sender As Object, e As EventArgs) Handles ctxShowCRI.Click
        ShowCRI = Not ShowCRI
        ctxShowCRI.Checked = ShowCRI
        RefreshView(True)
    End Sub

    Private Sub ctxShowName_Click(sender As Object, e As EventArgs) Handles ctxShowName.Click
        ShowName = Not ShowName
        ctxShowName.Checked = ShowName
        RefreshView(True)
    End Sub

    Private Sub ctxShowAxis_Click(sender As Object, e As EventArgs) Handles ctxShowAxis.Click
        ShowAxis = Not ShowAxis
        ctxShowAxis.Checked = ShowAxis
        RefreshView(True)
    End Sub

    Private Sub ctxShowNominal_Click(sender As Object, e As EventArgs) Handles ctxShowNominal.Click
        ShowNominal = Not ShowNominal
        ctxShowNominal.Checked = ShowNominal
        RefreshView(True)
    End Sub

    Private Sub ctxShowUT_Click(sender As Object, e As EventArgs) Handles ctxShowUT.Click
        ShowUT = Not ShowUT
        ctxShowUT.Checked = ShowUT
        RefreshView(True)
    End Sub

    Private Sub ctxShowLT_Click(sender As Object, e As EventArgs) Handles ctxShowLT.Click
        ShowLT = Not ShowLT
        ctxShowLT.Checked = ShowLT
        RefreshView(True)
    End Sub

    Private Sub ctxShowMeasured_Click(sender As Object, e As EventArgs) Handles ctxShowMeasured.Click
        ShowMeasured = Not ShowMeasured
        ctxShowMeasured.Checked = ShowMeasured
        RefreshView(True)
    End Sub

    Private Sub ctxShowDeviation_Click(sender As Object, e As EventArgs) Handles ctxShowDeviation.Click
        ShowDeviation = Not ShowDeviation
        ctxShowDeviation.Checked = ShowDeviation
        RefreshView(True)
    End Sub

    Private Sub ctxShowOOT_Click(sender As Object, e As EventArgs) Handles ctxShowOOT.Click
        ShowOOT = Not ShowOOT
        ctxShowOOT.Checked = ShowOOT
        RefreshView(True)
    End Sub

    Private Sub ctxShowID_Click(sender As Object, e As EventArgs) Handles ctxShowID.Click
        ShowID = Not ShowID
        ctxShowID.Checked = ShowID
        RefreshView(True)
    End Sub

    Private Sub ctxShowReference_Click(sender As Object, e As EventArgs) Handles ctxShowReference.Click
        ShowReference = Not ShowReference
        ctxShowReference.Checked = ShowReference
        RefreshView(True)
    End Sub

    Private Sub ctxShowText1_Click(sender As Object, e As EventArgs) Handles ctxShowText1.Click
        ShowText1 = Not ShowText1
        ctxShowText1.Checked = ShowText1
        RefreshView(True)
    End Sub

    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Me.Cursor = Cursors.WaitCursor
        ' The grid is unbound before ToDataSet refills DataSetView for the node's Tag, so it does
        ' not display the tables while they are rebuilt.
        DataGridView2.DataSource = Nothing
        DataGridView2.DataMember = ""
        myDims.ToDataSet(e.Node.Tag, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
        Me.Cursor = Cursors.Default
        '
        RefreshView(False)
        ' The status bar is updated with the node's index among its siblings.
        UpdateStatusBar(e.Node.Index)
    End Sub

    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck
        Try
            ' Only nodes whose Tag indexes an inspection can set Enabled; for other nodes the
            ' lookup fails and the error is ignored.
            myDims.Inspections(e.Node.Tag).Enabled = e.Node.Checked
        Catch ex As Exception
        End Try
        ' Se l'utente sta selezionando TUTTE le misurazioni allora... seleziona le misurazioni
        If e.Node.Text = "Inspections" Then
            ' Checking each child raises AfterCheck again for that child, which in turn sets its
            ' inspection's Enabled flag through the Try block above.
            For Each tNode As TreeNode In TreeView1.Nodes(0).Nodes
                tNode.Checked = e.Node.Checked
            Next
        End If
    End Sub

    Private Sub OnToleranceUsageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnToleranceUsageToolStripMenuItem.Click
        If TreeView1.SelectedNode Is Nothing Then
            MsgBox("No inspection selected!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' Open filter form
        Dim tFrm As New frmFilter
        tFrm.ListBox1.Items.Add(myLang.GetV("FLTOP1"))
        tFrm.ListBox1.SelectedIndex = 0
        tFrm.Panel1.Visible = True
        tFrm.Label1.Text = myLang.GetV("FLT001")
        tFrm.Label2.Text = myLang.GetV("FLT002")
        tFrm.RadioButton1.Text = myLang.GetV("FLT003")
        tFrm.RadioButton2.Text = myLang.GetV("FLT004")
        tFrm.Label3.Text = myLang.GetV("FLT006")
        tFrm.Label4.Text = myLang.GetV("FLT005")
        ' 
        If tFrm.ShowDialog = DialogResult.OK Then
            Select Case tFrm.SelectedMethod
                Case 0
                    ' The lower usage bound is negated before use, so 20 entered in the form
                    ' reaches the filter as -20, while the upper bound is passed unchanged.
                    Dim tLower As Double = -tFrm.TolUsageLower
                    Dim tUpper As Double = tFrm.TolUsageUpper
                    Dim tFilterOOT As Boolean = tFrm.FilterOOT
                    ' The selected node's Tag and the inspection count are each passed increased
                    ' by one.
                    myDims.FileterOnToleranceUsage(TreeView1.SelectedNode.Tag + 1, myDims.Inspections.Count + 1, tUpper, tLower, tFilterOOT)
                Case 1
            End Select

            ' The view is rebuilt from the changed inspection before it is shown.
            myDims.ToDataSet(TreeView1.SelectedNode.Tag, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
            RefreshView(True)
        End If
    End Sub

    Private Sub OnCriticityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnCriticityToolStripMenuItem.Click
        If TreeView1.SelectedNode Is Nothing Then
            MsgBox("No inspection selected!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' Open sort form
        Dim tFrm As New frmSort
        tFrm.ListBox1.Items.Add(myLang.GetV("ORDOP1"))
        tFrm.ListBox1.SelectedIndex = 0
        tFrm.Panel1.Visible = True
        tFrm.Label1.Text = myLang.GetV("ORD001")
        tFrm.Label2.Text = myLang.GetV("ORD002")
        If tFrm.ShowDialog = DialogResult.OK Then
            Select Case tFrm.SelectedMethod
                Case 0
                    ' The same start and end values as the tolerance filter are passed: the
                    ' selected Tag plus one and the inspection count plus one.
                    myDims.ReorderOOTOnTop(TreeView1.SelectedNode.Tag + 1, myDims.Inspections.Count + 1)
                Case 1
            End Select

            ' The view is rebuilt from the changed inspection before it is shown.
            myDims.ToDataSet(TreeView1.SelectedNode.Tag, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
            RefreshView(True)
        End If
    End Sub

#End Region

    Private Sub butSelectAllInspection_Click(sender As Object, e As EventArgs) Handles butSelectAllInspection.Click
        If MessageBox.Show(myLang.GetV("IMNU02"), myLang.GetV("IMNU01"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' Despite the button's name, this removes every inspection after a Yes answer, then
        ' empties both view tables so the grid shows no stale rows.
        myDims.Inspections.Clear()
        UpdateStatusBar(0)
        DataSetView.Tables(0).Clear()
        DataSetView.Tables(1).Clear()
        RefreshView(True)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Moves the preview forward one page; Invalidate forces the control to redraw at the new
        ' start page.
        PrintPreviewControl1.StartPage += 1
        PrintPreviewControl1.Invalidate()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Only steps back while StartPage is 1 or more, so the page never goes below 0.
        If PrintPreviewControl1.StartPage >= 1 Then
            PrintPreviewControl1.StartPage -= 1
            PrintPreviewControl1.Invalidate()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim pd As New Printing.PrintDocument

        ' The page content comes from pd_PrintPage, which the document raises once for each page
        ' it prints.
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        PrintPreviewControl1.UseAntiAlias = True
        pd.Print()
    End Sub


    Private Sub toolstripInspMerge_Click(sender As Object, e As EventArgs) Handles toolstripInspMerge.Click
        ' Merging needs a key field name; an empty setting stops here with a message.
        If AppSettings.GetSetting("FLRKeyTF") = "" Then
            MessageBox.Show(myLang.GetV("IMNU05"), myLang.GetV("IMNU03"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '
        If MessageBox.Show(Replace(myLang.GetV("IMNU04"), "%", AppSettings.GetSetting("FLRKeyTF")), myLang.GetV("IMNU03"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' After the merge, deviations, SL, OOT and the text graph are recalculated in this order,
        ' and the axes dictionary is applied when enabled, before the view is rebuilt from
        ' inspection 0.
        myDims.MergeInspections(AppSettings.GetSetting("FLRKeyTF"))
        myDims.CalcDev(-1)
        myDims.CalcSL(-1)
        myDims.CalcOOT(-1)
        myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
        ' The setting's value is used directly as a Boolean condition.
        If AppSettings.GetSetting("UseAxesDictionary") Then
            myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
        End If
        UpdateStatusBar(0)
        myDims.ToDataSet(0, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
        RefreshView(True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
