''' <summary>
''' Configures a SQL link for inspection data. It edits and saves a connection string and a table
''' that maps the twenty columns C1 to C20 to trace field names. Two grids show the Inspections and
''' Measurements tables of the shared SQLHelper.DS dataset. Connect, Init and Save-to-SQL all read
''' the connection string from saved settings, not from the text box, so an edited string takes
''' effect only after Save. The upload and init buttons stay disabled until a load from SQL
''' succeeds.
''' </summary>
Public Class usrE_FlexSQL
    Private Sub usrE_FlexSQL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtConnString.Text = AppSettings.GetSetting("SQL_ConnString")
        DataGridView1.DataSource = SQLHelper.DS
        DataGridView1.DataMember = "Inspections"
        DataGridView2.DataSource = SQLHelper.DS
        DataGridView2.DataMember = "Measurements"
        butConnect.Text = myLang.GetV("SQL06")
        butSaveSQL.Text = myLang.GetV("SQL07")
        butInit.Text = myLang.GetV("SQL08")
        butSave.Text = myLang.GetV("SQL05")
        labConnString.Text = myLang.GetV("SQL02")
        labInsp.Text = myLang.GetV("SQL03")
        labMeas.Text = myLang.GetV("SQL04")
        labTitle.Text = myLang.GetV("SQL01")
        labTF.Text = myLang.GetV("SQL12")
        TabControl1.TabPages(0).Text = myLang.GetV("SQL10")
        TabControl1.TabPages(1).Text = myLang.GetV("SQL11")

        ' Tracefield mapping table
        With DataSet1.Tables.Add("table1")
            .Columns.Add("SQL")
            .Columns.Add("TraceField")
            'add 20 rows with data columns
            For i As Integer = 1 To 20
                .Rows.Add("C" & i, "")
            Next

            Dim r As Integer = 0
            ' Saved names fill rows C1, C2 and so on in order. More than 20 names would index past
            ' the last row and throw. An empty setting gives one blank name in C1.
            For Each s As String In AppSettings.GetSetting("SQL_TFNames").Split("|")
                .Rows(r).Item(1) = s
                r += 1
            Next
        End With

        DataGridView3.DataSource = DataSet1
        DataGridView3.DataMember = "table1"
        For Each col As DataGridViewColumn In DataGridView3.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Column 0 holds the fixed C names, so users edit only the trace field column.
        DataGridView3.Columns(0).ReadOnly = True
        DataGridView3.Columns(0).DefaultCellStyle.BackColor = Color.LightGray


        butSaveSQL.Enabled = False
        butInit.Enabled = False
    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        AppSettings.SaveSetting("SQL_ConnString", txtConnString.Text)

        ' save table to appsettings
        Dim s As String = ""
        Dim ts As String = ""
        ' Names are joined with "|". TrimEnd then removes every trailing separator, so A, B and 18
        ' blanks save as "A|B" and reload into C1 and C2 only.
        For Each r As DataRow In DataSet1.Tables("table1").Rows
            s = s & r.Item(1) & "|"
            ts = s & r.Item(1)
        Next
        AppSettings.SaveSetting("SQL_TFNames", s.TrimEnd("|"))
    End Sub

    Private Sub butConnect_Click(sender As Object, e As EventArgs) Handles butConnect.Click
        SQLHelper.ConnString = AppSettings.GetSetting("SQL_ConnString")
        If SQLHelper.GetDataFromSQL Then
            butSaveSQL.Enabled = True
            butInit.Enabled = True
        End If
    End Sub

    Private Sub butInit_Click(sender As Object, e As EventArgs) Handles butInit.Click
        If MsgBox(myLang.GetV("SQL09"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SQLHelper.ConnString = AppSettings.GetSetting("SQL_ConnString")
            SQLHelper.InitSQLTables()
            SQLHelper.GetDataFromSQL()
        End If
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If DataGridView1.SelectedCells.Count > 0 Then
            ' Cell 0 of the entered row is read as the inspection id used to fetch its report.
            Dim id As Integer = DataGridView1.Rows(e.RowIndex).Cells(0).Value
            SQLHelper.GetReportFromSQL(id)
        End If
    End Sub

    Private Sub butSaveSQL_Click(sender As Object, e As EventArgs) Handles butSaveSQL.Click
        If myDims.Inspections.Count = 0 Then Exit Sub
        SQLHelper.ConnString = AppSettings.GetSetting("SQL_ConnString")
        ' The dataset is cleared so that only the current inspections are sent. It is then
        ' reloaded from SQL to refresh both grids.
        SQLHelper.DS.Clear()
        myDims.ToSQLDataSet(0, SQLHelper.DS, 5, AppSettings.GetSetting("SQL_TFNames"))
        SQLHelper.SendDSToSQL()
        SQLHelper.GetDataFromSQL()
    End Sub
End Class
