''' <summary>
''' Manual data collection (import mode 3, /Manual). The state its dialogs share through the
''' class: the gauge keystrokes (kblog, ending in "&lt;eol&gt;"), the plan's data sets and
''' the tools of Tools.xml (DataSet2, Table1), and which insertion windows are open.
''' ManDataSet holds the open tasks (Tasks), their characteristics (Features: task, feature,
''' number, K2001, K2002, nominal, lower and upper tolerance, tool, attribute, % done) and one
''' reading per part (Measures: task, feature, part, value, date); window 2 works on the copy
''' ManDataSetA. Rows are never removed, so both copies keep the same row order.
''' </summary>
Public Class frmDFQInspectionPlan
    Implements IMessageFilter
    Public Shared kblog As String = ""
    Public Shared ManDataSet As New DataSet
    Public Shared ManDataSetA As New DataSet
    Public Shared DataSet2 As New DataSet
    Public Shared Window1IsOpen As Boolean = False
    Public Shared Window2IsOpen As Boolean = False

    Private Sub frmDFQInspectionPlan_Load(sender As Object, e As EventArgs) Handles Me.Load
        If ManDataSet.Tables.Count = 0 Then
            Dim t As DataTable = ManDataSet.Tables.Add("Tasks")
            t.Columns.Add("Task", GetType(Integer))
            t.Columns.Add("Order")
            t.Columns.Add("Plan")
            t.Columns.Add("Fase")
            t.Columns.Add("Mode")
            t.Columns.Add("LotSize")
            t.Columns.Add("P1")
            t.Columns.Add("P2")
            t.Columns.Add("P3")
            t.Columns.Add("Closed", GetType(Boolean))
            t = ManDataSet.Tables.Add("Features")
            t.Columns.Add("Task", GetType(Integer))
            t.Columns.Add("Feature", GetType(Integer))
            t.Columns.Add("Number")
            t.Columns.Add("Reference")
            t.Columns.Add("Description")
            t.Columns.Add("Nominal")
            t.Columns.Add("LT")
            t.Columns.Add("UT")
            t.Columns.Add("Tool")
            t.Columns.Add("IsAttribute", GetType(Boolean))
            t.Columns.Add("Done", GetType(Double))
            t = ManDataSet.Tables.Add("Measures")
            t.Columns.Add("Task", GetType(Integer))
            t.Columns.Add("Feature", GetType(Integer))
            t.Columns.Add("Part", GetType(Integer))
            t.Columns.Add("Value").DefaultValue = ""
            t.Columns.Add("Date", GetType(Date))
            ManDataSet.Relations.Add("FeatureMeasures", ManDataSet.Tables("Features").Columns("Feature"), t.Columns("Feature"))
        End If
        If DataSet2.Tables.Count = 0 Then
            ' Tools.xml: name, gauge ID, type (Manual, Mitutoyo, Sylvac)
            Dim t As DataTable = DataSet2.Tables.Add("Table1")
            t.Columns.Add("Name")
            t.Columns.Add("ID")
            t.Columns.Add("Type")
        End If

        TasksGridView.DataSource = New DataView(ManDataSet.Tables("Tasks"), "Closed = False", "", DataViewRowState.CurrentRows)

        lstPlans.Items.Clear()
        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("DFQInspectionPlansPath")) Then
            For Each fn As String In My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("DFQInspectionPlansPath"), FileIO.SearchOption.SearchTopLevelOnly, "*.dfq")
                lstPlans.Items.Add(My.Computer.FileSystem.GetName(fn))
            Next
        End If
        If lstPlans.Items.Count > 0 Then lstPlans.SelectedIndex = 0

        Application.AddMessageFilter(Me)
    End Sub

    Private Sub frmDFQInspectionPlan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Application.RemoveMessageFilter(Me)
    End Sub

    ''' <summary>
    ''' Logs the keystrokes of every window of the program into kblog: a gauge types its reading
    ''' like a keyboard and ends it with Enter, which gives "&lt;eol&gt;". A key after a finished
    ''' line starts a new one.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Dim Key As String = ""
        ' WM_KEYDOWN: Enter and Tab, which the grids swallow before they become characters
        If m.Msg = &H100 And m.WParam.ToInt32 = Keys.Return Then Key = "<eol>"
        If m.Msg = &H100 And m.WParam.ToInt32 = Keys.Tab Then Key = vbTab
        ' WM_CHAR: the printable characters
        If m.Msg = &H102 And m.WParam.ToInt32 >= 32 Then Key = ChrW(m.WParam.ToInt32)
        If Key <> "" Then
            If kblog.EndsWith("<eol>") Then kblog = ""
            kblog &= Key
        End If
        Return False
    End Function

    Private Sub butNewTask_Click(sender As Object, e As EventArgs) Handles butNewTask.Click
        If lstPlans.SelectedIndex < 0 Then Exit Sub
        Dim myNewTask As New frmDFQNewTask
        myNewTask.DFQFile = AppSettings.GetSetting("DFQInspectionPlansPath") & "\" & lstPlans.Text
        If myNewTask.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Dim Task As Integer = ManDataSet.Tables("Tasks").Rows.Count + 1
        ManDataSet.Tables("Tasks").Rows.Add(Task, myNewTask.txtOrder.Text, myNewTask.DFQFile, myNewTask.comboFase.Text, myNewTask.ComboMode.Text, myNewTask.comboSize.Text, myNewTask.P1, myNewTask.P2, myNewTask.P3, False)
        For Each r As DataRow In myNewTask.DataSet1.Tables(0).Rows
            Dim Feature As Integer = ManDataSet.Tables("Features").Rows.Count + 1
            ManDataSet.Tables("Features").Rows.Add(Task, Feature, r("Number"), r("Reference"), r("Description"), r("Nominal"), r("LT"), r("UT"), r("Tool"), r("IsAttribute"), 0)
            ' One reading per part of the lot, or the quantity of the characteristic when it has one
            Dim Parts As Integer = CInt(myNewTask.comboSize.Text)
            If IsNumeric(r("Quantity")) Then Parts = CInt(r("Quantity"))
            For i As Integer = 1 To Parts
                ManDataSet.Tables("Measures").Rows.Add(Task, Feature, i, "", Now)
            Next
        Next
        ' the new task becomes the current one
        TasksGridView.CurrentCell = TasksGridView.Rows(TasksGridView.RowCount - 1).Cells(0)
    End Sub

    Private Sub butInsert_Click(sender As Object, e As EventArgs) Handles butInsert.Click
        If TasksGridView.CurrentRow Is Nothing Then Exit Sub
        Dim Task As DataRowView = TasksGridView.CurrentRow.DataBoundItem
        Dim myInsertion As New frmDFQInsertion
        Dim ds As DataSet
        ' window 2 works on a copy, which window 1 keeps in step while both are open
        If Not Window2IsOpen Then ManDataSetA = ManDataSet.Copy()
        If Not Window1IsOpen Then
            Window1IsOpen = True
            myInsertion.WindowNumber = 1
            ds = ManDataSet
        ElseIf Not Window2IsOpen Then
            Window2IsOpen = True
            myInsertion.WindowNumber = 2
            ds = ManDataSetA
        Else
            Exit Sub
        End If
        ' the task's features and, through the relation, the readings of the current one; the
        ' readings first: binding the features enters their first cell, which reads them
        Dim Features As New DataViewManager(ds)
        Features.DataViewSettings("Features").RowFilter = "Task = " & Task("Task")
        myInsertion.MeasDataGridView.DataSource = Features
        myInsertion.MeasDataGridView.DataMember = "Features.FeatureMeasures"
        myInsertion.FeaturesGridView.DataSource = Features
        myInsertion.FeaturesGridView.DataMember = "Features"
        myInsertion.LabOrder.Text = "Numero ordine : " & Task("Order")
        myInsertion.labFase.Text = "Fase : " & Task("Fase")
        myInsertion.LabMode.Text = "Modo : " & Task("Mode")
        myInsertion.labSize.Text = "Quantità Ordine : " & Task("LotSize")
        myInsertion.LabP1.Text = Task("P1")
        myInsertion.LabP2.Text = Task("P2")
        myInsertion.LabP3.Text = Task("P3")
        ' what was typed before (the order number) is no gauge reading
        kblog = ""
        myInsertion.Show()
    End Sub

    ''' <summary>
    ''' Writes the task as a copy of its plan with the readings appended, in the DFQ folder
    ''' (DFQPath) as plan_order_date.dfq; the task leaves the list once its file is written.
    ''' </summary>
    Private Sub butCloseTask_Click(sender As Object, e As EventArgs) Handles butCloseTask.Click
        If TasksGridView.CurrentRow Is Nothing Then Exit Sub
        Dim Task As DataRowView = TasksGridView.CurrentRow.DataBoundItem
        Dim myClose As New frmDFQClose
        myClose.InspPlan = Task("Plan")
        myClose.wo = Task("Order")
        myClose.TargetFolder = AppSettings.GetSetting("DFQPath")
        myClose.TargetFile = myClose.TargetFolder & "\" & IO.Path.GetFileNameWithoutExtension(myClose.InspPlan) & "_" & myClose.wo & "_" & Format(Now, "yyyyMMddHHmmss") & ".dfq"
        Dim Features As New DataViewManager(ManDataSet)
        Features.DataViewSettings("Features").RowFilter = "Task = " & Task("Task")
        myClose.MeasDataGridView.DataSource = Features
        myClose.MeasDataGridView.DataMember = "Features.FeatureMeasures"
        myClose.SubInspGridDataView.DataSource = Features
        myClose.SubInspGridDataView.DataMember = "Features"
        myClose.labOrder.Text = "Numero ordine : " & Task("Order")
        myClose.ShowDialog(Me)
        If My.Computer.FileSystem.FileExists(myClose.TargetFile) Then Task("Closed") = True
    End Sub

    Private Sub butExit_Click(sender As Object, e As EventArgs) Handles butExit.Click
        Me.Close()
    End Sub
End Class
