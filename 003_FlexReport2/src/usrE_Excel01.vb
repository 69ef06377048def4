''' <summary>
''' Edits and persists a mapping from measured values to spreadsheet sheets and cells, with grid
''' tools for filling and batch-editing that mapping. On load, two tables from myDims are reshaped
''' by BuildTables into editable mapping tables, and a key/value settings table is added. Then
''' Excel01LoadRules replaces them with a saved rules XML next to the first inspection's file, if
''' one exists. GridViewSet binds the three grids and copies the settings into the combos, whose
''' change handlers write edits back into the settings table. Mouse-down and mouse-up on
''' DataGridView1 share the Init* fields to drag-fill auto-incremented cell names. butSave writes
''' the whole DataSet1 back as XML.
''' </summary>
Public Class usrE_Excel01
    ''' <summary>
    ''' Row, column and text of the cell where the last left-button press began in DataGridView1. -1
    ''' in row or column means no press yet. InitVal also feeds the context-menu set and fill
    ''' actions.
    ''' </summary>
    Public InitRow As Integer
    Public InitCol As Integer
    Public InitVal As String
    ''' <summary>
    ''' True between a left mouse-down on a cell and the next mouse-up; stops a second press from
    ''' overwriting the start cell mid-gesture.
    ''' </summary>
    Public InitEntered As Boolean
    ''' <summary>
    ''' Holds table 0 and table 1 from myDims plus table 2, the settings. The code reads settings
    ''' only by row index: 0 Decimals, 1 WriteMode, 2 ExpandMax, 3 ModelName. That order must not
    ''' change.
    ''' </summary>
    Public DataSet1 As New DataSet
    ''' <summary>
    ''' Scratch target used only by butRefresh to rebuild fresh values from myDims without touching
    ''' the mappings in DataSet1.
    ''' </summary>
    Public DataSet2 As New DataSet
    Private Sub usrExcel01_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' -1 sentinels make ToolStripMenuItem3 do nothing until a cell has been pressed.
        InitRow = -1
        InitCol = -1
        InitVal = ""
        InitEntered = False

        labTitle.Text = myLang.GetV("ISE0100")
        TabControl2.TabPages(0).Text = myLang.GetV("ISE0101")
        TabControl2.TabPages(1).Text = myLang.GetV("ISE0102")
        TabControl2.TabPages(2).Text = myLang.GetV("ISE0103")
        butSheetDims.Text = myLang.GetV("ISE0104")
        butSheetTFs.Text = myLang.GetV("ISE0104")
        labFilter.Text = myLang.GetV("ISE0105")
        butOpen.Text = myLang.GetV("ISE0106")
        butSave.Text = myLang.GetV("ISE0107")
        butRefresh.Text = myLang.GetV("ISE0108")
        butRegenerate.Text = myLang.GetV("ISE0109")
        labWrtMode.Text = myLang.GetV("ISE0113")
        labDecimals.Text = myLang.GetV("ISE0114")
        labMaxExpand.Text = myLang.GetV("ISE0115")
        labModelName.Text = myLang.GetV("ISE0116")

        comboDecimals.Items.Add("2")
        comboDecimals.Items.Add("3")
        comboDecimals.Items.Add("4")

        ' Item order matters: its SelectedIndex is stored directly as the WriteMode setting, and
        ' index 0 hides the max-expand controls.
        comboWrtMode.Items.Add(myLang.GetV("ISE0110"))
        comboWrtMode.Items.Add(myLang.GetV("ISE0111"))
        comboWrtMode.Items.Add(myLang.GetV("ISE0112"))

        DataGridView1.ContextMenuStrip = ContextMenuStrip1

        ' Item order must match the Select Case in comboFilter_SelectedIndexChanged: index 0 shows
        ' all mapping columns, and index k shows only column 8+k. Setting the index here raises
        ' the handler before any tables exist, and it exits on its Tables.Count check.
        comboFilter.Items.Clear()
        comboFilter.Items.Add(myLang.GetV("G05"))
        comboFilter.Items.Add(myLang.GetV("G12"))
        comboFilter.Items.Add(myLang.GetV("G13"))
        comboFilter.Items.Add(myLang.GetV("G14"))
        comboFilter.Items.Add(myLang.GetV("G15"))
        comboFilter.Items.Add(myLang.GetV("G16"))
        comboFilter.Items.Add(myLang.GetV("G17"))
        comboFilter.Items.Add(myLang.GetV("G10"))
        comboFilter.Items.Add(myLang.GetV("G11"))
        comboFilter.SelectedIndex = 0

        ' When ToDataSet reports failure, no tables are built or bound, and the handlers that
        ' check Tables.Count do nothing.
        If myDims.ToDataSet(0, DataSet1, CInt(AppSettings.GetSetting("ViewDecimals")), CInt(AppSettings.GetSetting("AnglesVisualization"))) Then
            Call BuildTables(True)
            Call Excel01LoadRules(False)
        End If
    End Sub
    ''' <summary>
    ''' Removes the display-only columns from table 1 and appends string mapping columns to both
    ''' tables, each initialised to "" so cells are not DBNull. After this, table 1 has eight source
    ''' columns (0-7), then Foglio at 8, the five Cella columns at 9-13, and ID, Cella Nome and
    ''' Cella Asse at 14-16. Table 0 has three source columns, then Foglio at 3 and Cella at 4. The
    ''' rest of the class addresses these by index. Columns.Remove throws if a named column is
    ''' absent, so this runs only on freshly generated tables.
    ''' </summary>
    Private Sub BuildTables(ResetSettings As Boolean)
        DataSet1.Tables(1).Columns.Remove("Nr.")
        DataSet1.Tables(1).Columns.Remove("ID")
        DataSet1.Tables(1).Columns.Remove("Riferimento")
        DataSet1.Tables(1).Columns.Remove("Graph")
        DataSet1.Tables(1).Columns.Remove("TUS")
        DataSet1.Tables(1).Columns.Remove("CRI")
        DataSet1.Tables(1).Columns.Remove("Text1")

        DataSet1.Tables(0).Columns.Add("Foglio", GetType(String))
        DataSet1.Tables(0).Columns.Add("Cella", GetType(String))
        For Each row As DataRow In DataSet1.Tables(0).Rows
            row.Item("Foglio") = ""
            row.Item("Cella") = ""
        Next
        DataSet1.Tables(1).Columns.Add("Foglio", GetType(String))
        DataSet1.Tables(1).Columns.Add("Cella Nom", GetType(String))
        DataSet1.Tables(1).Columns.Add("Cella TS", GetType(String))
        DataSet1.Tables(1).Columns.Add("Cella TI", GetType(String))
        DataSet1.Tables(1).Columns.Add("Cella Mea", GetType(String))
        DataSet1.Tables(1).Columns.Add("Cella Dev", GetType(String))
        DataSet1.Tables(1).Columns.Add("ID", GetType(String))
        DataSet1.Tables(1).Columns.Add("Cella Nome", GetType(String))
        DataSet1.Tables(1).Columns.Add("Cella Asse", GetType(String))
        For Each row As DataRow In DataSet1.Tables(1).Rows
            row.Item("Foglio") = ""
            row.Item("Cella Nom") = ""
            row.Item("Cella TS") = ""
            row.Item("Cella TI") = ""
            row.Item("Cella Mea") = ""
            row.Item("Cella Dev") = ""
            row.Item("ID") = ""
            row.Item("Cella Nome") = ""
            row.Item("Cella Asse") = ""
        Next

        ' The settings table is appended as table 2, in the fixed row order the rest of the class
        ' depends on.
        If ResetSettings Then
            DataSet1.Tables.Add("Settings")
            DataSet1.Tables(2).Columns.Add("Impostazione")
            DataSet1.Tables(2).Columns.Add("Valore")

            DataSet1.Tables(2).Rows.Add("Decimals", CInt(AppSettings.GetSetting("Excel01Decimals")))
            DataSet1.Tables(2).Rows.Add("WriteMode", "0")                   'In cella in overwrite = 0, inserendo celle nuove = 1
            DataSet1.Tables(2).Rows.Add("ExpandMax", "1")
            DataSet1.Tables(2).Rows.Add("ModelName", "")
        End If
        GridViewSet()
    End Sub
    ''' <summary>
    ''' Derives the rules file from the first inspection's FileName by dropping the last four
    ''' characters of the name and appending ".Excel01.xml". For example, "C:\p\part.abc" gives
    ''' "C:\p\part.Excel01.xml". A name shorter than four characters makes Substring throw. If
    ''' FileDialog is True, the user is asked for a file only when the derived one does not exist.
    ''' If it is False, a missing file leaves the current data untouched.
    ''' </summary>
    Private Sub Excel01LoadRules(FileDialog As Boolean)
        Dim NomeFile As String
        If myDims.Inspections.Count > 0 Then
            Dim fname As String = myDims.Inspections(0).GetTFValue("FileName", 0)
            If fname <> "" Then
                Dim PathProj = My.Computer.FileSystem.GetParentPath(fname)
                Dim NameProj = My.Computer.FileSystem.GetName(fname)
                NomeFile = PathProj & "\" & NameProj.Substring(0, Len(NameProj) - 4) & ".Excel01.xml"
            Else
                NomeFile = ""
            End If
        Else
            NomeFile = ""
        End If

        If FileDialog Then
            If Not My.Computer.FileSystem.FileExists(NomeFile) Then
                OpenFileDialog1.Filter = "File Excel01.xml|*.Excel01.xml|All files|*.*"
                If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                NomeFile = OpenFileDialog1.FileName
            End If
        Else
            If Not My.Computer.FileSystem.FileExists(NomeFile) Then Exit Sub
        End If
        ' Clear empties rows but keeps the built tables and columns, so ReadXml refills them in
        ' place and indices stay valid.
        DataSet1.Clear()
        DataSet1.ReadXml(NomeFile)
        ' Files saved with fewer settings rows get the missing ones appended in order. The checks
        ' cascade, so a file with only Decimals gains all three. ExpandMax backfills as "0", while
        ' new settings start at "1".
        If DataSet1.Tables(2).Rows.Count = 1 Then
            DataSet1.Tables(2).Rows.Add("WriteMode", "0") 'In cella in overwrite = 0, inserendo celle nuove = 1
        End If
        If DataSet1.Tables(2).Rows.Count = 2 Then
            DataSet1.Tables(2).Rows.Add("ExpandMax", "0")
        End If
        If DataSet1.Tables(2).Rows.Count = 3 Then
            DataSet1.Tables(2).Rows.Add("ModelName", "")
        End If
        GridViewSet()
    End Sub
    ''' <summary>
    ''' Binds each grid to its table by name, then sets headers, colours and read-only flags by
    ''' column index. Source-value columns are grey and read-only, and only mapping columns can be
    ''' edited. Finally it pushes the settings into the option controls.
    ''' </summary>
    Private Sub GridViewSet()
        DataGridView2.DataSource = DataSet1
        DataGridView2.DataMember = DataSet1.Tables(0).TableName
        DataGridView1.DataSource = DataSet1
        DataGridView1.DataMember = DataSet1.Tables(1).TableName
        DataGridView3.DataSource = DataSet1
        DataGridView3.DataMember = DataSet1.Tables(2).TableName

        DataGridView3.Columns(0).ReadOnly = True

        DataGridView1.Columns(0).HeaderText = myLang.GetV("G10")
        DataGridView1.Columns(1).HeaderText = myLang.GetV("G11")
        DataGridView1.Columns(2).HeaderText = myLang.GetV("G12")
        DataGridView1.Columns(3).HeaderText = myLang.GetV("G13")
        DataGridView1.Columns(4).HeaderText = myLang.GetV("G14")
        DataGridView1.Columns(8).HeaderText = myLang.GetV("G33")
        DataGridView1.Columns(9).HeaderText = myLang.GetV("G34") & " " & myLang.GetV("G12")
        DataGridView1.Columns(10).HeaderText = myLang.GetV("G34") & " " & myLang.GetV("G13")
        DataGridView1.Columns(11).HeaderText = myLang.GetV("G34") & " " & myLang.GetV("G14")
        DataGridView1.Columns(12).HeaderText = myLang.GetV("G34") & " " & myLang.GetV("G15")
        DataGridView1.Columns(13).HeaderText = myLang.GetV("G34") & " " & myLang.GetV("G16")

        DataGridView2.Columns(0).HeaderText = myLang.GetV("G30")
        DataGridView2.Columns(1).HeaderText = myLang.GetV("G31")
        DataGridView2.Columns(2).HeaderText = myLang.GetV("G32")
        DataGridView2.Columns(3).HeaderText = myLang.GetV("G33")
        DataGridView2.Columns(4).HeaderText = myLang.GetV("G34")
        DataGridView2.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView2.Columns(1).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView2.Columns(2).DefaultCellStyle.BackColor = Color.LightGray

        DataGridView2.Columns(0).ReadOnly = True
        DataGridView2.Columns(1).ReadOnly = True
        DataGridView2.Columns(2).ReadOnly = True

        For Each C As DataGridViewColumn In DataGridView1.Columns
            C.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        For Each C As DataGridViewColumn In DataGridView2.Columns
            C.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Assigning an index that is already selected raises no SelectedIndexChanged, so jumping
        ' to 4 and back to 0 forces the filter handler to run against the newly bound columns.
        comboFilter.SelectedIndex = 4
        comboFilter.SelectedIndex = 0

        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(3).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(4).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(5).ReadOnly = True
        comboFilter.SelectedIndex = 4
        comboFilter.SelectedIndex = 0

        ' This raises comboDecimals_TextChanged, which writes the same text back into row 0.
        comboDecimals.Text = DataSet1.Tables(2).Rows(0).Item(1)
        ' WriteMode is read before the next line, because setting index 0 raises
        ' comboWrtMode_SelectedIndexChanged, which overwrites row 1 with "0".
        Dim WrtMode As Integer = CInt(DataSet1.Tables(2).Rows(1).Item(1))
        ' Setting 0 first guarantees a change event when the saved mode is not 0, so the
        ' max-expand visibility gets updated.
        comboWrtMode.SelectedIndex = 0
        comboWrtMode.SelectedIndex = WrtMode
        comboMaxExpand.Text = CInt(DataSet1.Tables(2).Rows(2).Item(1))
        txtModelName.Text = DataSet1.Tables(2).Rows(3).Item(1)
    End Sub

    ''' <summary>
    ''' Hides columns 5-7 always, and hides all of 9-16 before showing the chosen ones. Foglio at 8
    ''' stays visible in every filter. The Tables.Count guard skips calls made before BuildTables or
    ''' a rules load has produced three tables.
    ''' </summary>
    Private Sub comboFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboFilter.SelectedIndexChanged
        If DataSet1.Tables.Count <> 3 Then Exit Sub

        DataGridView1.Columns(5).Visible = False
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(7).Visible = False
        Dim offset = 9
        DataGridView1.Columns(0 + offset).Visible = False
        DataGridView1.Columns(1 + offset).Visible = False
        DataGridView1.Columns(2 + offset).Visible = False
        DataGridView1.Columns(3 + offset).Visible = False
        DataGridView1.Columns(4 + offset).Visible = False
        DataGridView1.Columns(5 + offset).Visible = False
        DataGridView1.Columns(6 + offset).Visible = False
        DataGridView1.Columns(7 + offset).Visible = False

        Select Case comboFilter.SelectedIndex
            Case 0
                DataGridView1.Columns(0 + offset).Visible = True
                DataGridView1.Columns(1 + offset).Visible = True
                DataGridView1.Columns(2 + offset).Visible = True
                DataGridView1.Columns(3 + offset).Visible = True
                DataGridView1.Columns(4 + offset).Visible = True
                DataGridView1.Columns(5 + offset).Visible = True
                DataGridView1.Columns(6 + offset).Visible = True
                DataGridView1.Columns(7 + offset).Visible = True
            Case 1
                DataGridView1.Columns(0 + offset).Visible = True
            Case 2
                DataGridView1.Columns(1 + offset).Visible = True
            Case 3
                DataGridView1.Columns(2 + offset).Visible = True
            Case 4
                DataGridView1.Columns(3 + offset).Visible = True
            Case 5
                DataGridView1.Columns(4 + offset).Visible = True
            Case 6
                DataGridView1.Columns(5 + offset).Visible = True
            Case 7
                DataGridView1.Columns(6 + offset).Visible = True
            Case 8
                DataGridView1.Columns(7 + offset).Visible = True
        End Select
    End Sub

    Private Sub butSheetDims_Click(sender As Object, e As EventArgs) Handles butSheetDims.Click
        ' Applies one sheet name to the Foglio column (index 8) of every row in table 1. An empty
        ' answer, which is also what InputBox returns on Cancel, aborts.
        If DataSet1.Tables.Count < 3 Then Exit Sub
        Dim Result = InputBox(myLang.GetV("MSG06"), "FlexReport", myLang.GetV("MSG07"))
        If Result = "" Then Exit Sub
        For Each row As DataRow In DataSet1.Tables(1).Rows
            row.Item(8) = Result
        Next
    End Sub

    Private Sub butSheetTFs_Click(sender As Object, e As EventArgs) Handles butSheetTFs.Click
        ' Same as butSheetDims, but writes Foglio (index 3) of every row in table 0.
        If DataSet1.Tables.Count < 3 Then Exit Sub
        Dim Result = InputBox(myLang.GetV("MSG06"), "FlexReport", myLang.GetV("MSG07"))
        If Result = "" Then Exit Sub
        For Each row As DataRow In DataSet1.Tables(0).Rows
            row.Item(3) = Result
        Next
    End Sub
    ''' <summary>
    ''' Splits off the trailing run of digits and adds Incr to it as a number. For example, "A12"
    ''' with 3 gives "A15". Leading zeros are not kept: "B09" with 1 gives "B10", and "B01" with 1
    ''' gives "B2". Text not ending in a digit, or made only of digits (the loop ends with i = -1),
    ''' is returned unchanged. Nothing or empty returns "". A digit run beyond Integer range makes
    ''' CInt throw.
    ''' </summary>
    Private Function IncrementVal(str As String, Incr As Integer)
        If str Is Nothing Then Return ""
        Dim ch As Char()
        ch = (str).ToCharArray()
        If ch.Length = 0 Then Return ""
        If Not Char.IsDigit(ch(ch.Count - 1)) Then Return str
        Dim i As Integer
        For i = ch.Count - 1 To 0 Step -1
            If Not Char.IsDigit(ch(i)) Then Exit For
        Next
        If i > -1 Then
            Dim StrComp As String = str.Substring(0, i + 1)
            Dim N As Integer = CInt(str.Substring(i + 1, Len(str) - (i + 1)))
            Return StrComp & CStr(N + Incr)
        Else
            Return str
        End If
    End Function
    ''' <summary>
    ''' Completes a drag-fill. Release must be in the same column the press began in, that column
    ''' must be above index 4, and the release row must be below the start row. Each row after the
    ''' start gets InitVal incremented by its distance. For example, start row 2 holding "C5" and
    ''' release on row 5 write C6, C7 and C8 into rows 3-5. Upward drags do nothing. The gesture
    ''' ends on every mouse-up.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        If InitEntered And e.RowIndex > -1 And e.ColumnIndex > 4 And e.ColumnIndex = InitCol Then
            If e.RowIndex > InitRow Then
                Dim Off As Integer = e.RowIndex - InitRow
                For i As Integer = 0 To Off - 1
                    DataGridView1(e.ColumnIndex, InitRow + i + 1).Value = IncrementVal(InitVal, i + 1)
                Next
            End If
        End If
        InitEntered = False
    End Sub
    Private Sub DataGridView1_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        ' Right clicks only open the context menu, so the Init* values from the last left press
        ' survive for the menu actions.
        If e.Button = Windows.Forms.MouseButtons.Right Then Return
        ' RowIndex or ColumnIndex is -1 on header clicks, which are ignored.
        If Not InitEntered And e.RowIndex > -1 And e.ColumnIndex > -1 Then
            InitEntered = True
            InitRow = e.RowIndex
            InitCol = e.ColumnIndex
            Try
                ' A cell with no value throws on ToString, and that case is recorded as "".
                InitVal = DataGridView1(InitCol, InitRow).Value.ToString
            Catch ex As Exception
                InitVal = ""
            End Try
        End If
    End Sub
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim coll As DataGridViewSelectedCellCollection = DataGridView1.SelectedCells
        For Each cell As DataGridViewCell In coll
            cell.Value = ""
        Next
    End Sub

    ''' <summary>
    ''' Writes one entered value into every selected cell, suggesting InitVal. Cancel and an empty
    ''' entry both abort, so use the clear item to blank cells.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Dim Result = InputBox(myLang.GetV("MSG08"), "FlexReporte", InitVal)
        If Result = "" Then Exit Sub
        Dim coll As DataGridViewSelectedCellCollection = DataGridView1.SelectedCells
        For Each cell As DataGridViewCell In coll
            cell.Value = Result
        Next
    End Sub
    ''' <summary>
    ''' Fills every row below the last pressed cell, down to the grid's last row, in the same
    ''' column. Row InitRow+1+i gets InitVal incremented by i+1. The loop exits as soon as the
    ''' target row passes RowCount-1.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        If InitCol < 0 Then Exit Sub
        For i As Integer = 0 To DataGridView1.RowCount - 1
            If InitRow + i + 1 > DataGridView1.RowCount - 1 Then Exit Sub
            DataGridView1(InitCol, InitRow + i + 1).Value = IncrementVal(InitVal, i + 1)
        Next
    End Sub
    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        Dim NomeFile As String
        ' Same path derivation as in Excel01LoadRules, so a saved file is found again
        ' automatically on the next load.
        If myDims.Inspections.Count > 0 Then
            Dim fname As String = myDims.Inspections(0).GetTFValue("FileName", 0)
            If fname <> "" Then
                Dim PathProj = My.Computer.FileSystem.GetParentPath(fname)
                Dim NameProj = My.Computer.FileSystem.GetName(fname)
                NomeFile = PathProj & "\" & NameProj.Substring(0, Len(NameProj) - 4) & ".Excel01.xml"
            Else
                NomeFile = ""
            End If
        Else
            NomeFile = ""
        End If

        ' A model name is required: the user is sent to the settings tab and nothing is written.
        If txtModelName.Text = "" Then
            MsgBox(myLang.GetV("MSG05"), MsgBoxStyle.Exclamation)
            TabControl2.SelectedIndex = 2
            txtModelName.Focus()
            Exit Sub
        End If

        If NomeFile = "" Then
            SaveFileDialog1.Filter = "File Excel01 rules|*.Excel01.xml|All files|*.*"
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            NomeFile = SaveFileDialog1.FileName
        End If

        ' The current combo states are copied into the settings rows just before writing.
        ' Non-numeric max-expand text keeps the previously stored value.
        DataSet1.Tables(2).Rows(1).Item(1) = comboWrtMode.SelectedIndex         'Modalità di scrittura se 0 (in cella) oppure creando nuove righe se 1 (sempre nuove righe)
        If IsNumeric(comboMaxExpand.Text) Then
            DataSet1.Tables(2).Rows(2).Item(1) = CInt(comboMaxExpand.Text)          'Massima espansione possibile in caso di modalità in cella oppure di nuove righe, almeno uno va inserito
        End If
        ' The whole DataSet1 is written, including all three tables; the file is replaced whether
        ' it came from the derived path or the dialog.
        DataSet1.WriteXml(NomeFile)
    End Sub

    Private Sub butOpen_Click(sender As Object, e As EventArgs) Handles butOpen.Click
        Excel01LoadRules(True)
    End Sub

    Private Sub butRegenerate_Click(sender As Object, e As EventArgs) Handles butRegenerate.Click

        ' Asks for confirmation, then blanks Foglio and the cell-address columns in both tables.
        ' ID, Cella Nome and Cella Asse in table 1 are left unchanged.
        If MsgBox(myLang.GetV("MSG09"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        If DataSet1.Tables(1).Rows.Count = 0 Then
            MsgBox(myLang.GetV("MSG10"), MsgBoxStyle.Critical)
            Exit Sub
        End If

        For Each row As DataRow In DataSet1.Tables(0).Rows
            row.Item("Foglio") = ""
            row.Item("Cella") = ""
        Next

        For Each row As DataRow In DataSet1.Tables(1).Rows
            row.Item("Foglio") = ""
            row.Item("Cella Nom") = ""
            row.Item("Cella TS") = ""
            row.Item("Cella TI") = ""
            row.Item("Cella Mea") = ""
            row.Item("Cella Dev") = ""
        Next
    End Sub

    ''' <summary>
    ''' Regenerates measured values into DataSet2 and copies them into table 1 by row position, not
    ''' by any key. Existing rows get source columns 2,3,5,6,7 in their columns 0-4, and their
    ''' columns 5-7 keep their previous values. Rows beyond the new count are kept as they are. When
    ''' the new data has more rows, the extra ones are appended with empty mapping cells, so
    ''' existing sheet and cell assignments survive a refresh.
    ''' </summary>
    Private Sub butRefresh_Click(sender As Object, e As EventArgs) Handles butRefresh.Click
        Dim row As DataRow

        If Not myDims.ToDataSet(0, DataSet2, CInt(AppSettings.GetSetting("ViewDecimals")), CInt(AppSettings.GetSetting("AnglesVisualization"))) Then
            MsgBox(myLang.GetV("MSG10"), MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim i As Integer = 0
        For Each row In DataSet1.Tables(1).Rows
            If i + 1 <= DataSet2.Tables(1).Rows.Count Then
                row.Item(0) = DataSet2.Tables(1).Rows(i).Item(2)
                row.Item(1) = DataSet2.Tables(1).Rows(i).Item(3)
                row.Item(2) = DataSet2.Tables(1).Rows(i).Item(5)
                row.Item(3) = DataSet2.Tables(1).Rows(i).Item(6)
                row.Item(4) = DataSet2.Tables(1).Rows(i).Item(7)
            End If
            i += 1
        Next
        If DataSet2.Tables(1).Rows.Count > DataSet1.Tables(1).Rows.Count Then
            i = 0
            For Each row In DataSet2.Tables(1).Rows
                i += 1
                If i > DataSet1.Tables(1).Rows.Count Then
                    ' Fourteen values fill columns 0-13. Columns 5-7 repeat source columns 5-7,
                    ' and ID, Cella Nome and Cella Asse get no value.
                    DataSet1.Tables(1).Rows.Add(row.Item(2), row.Item(3), row.Item(5), row.Item(6), row.Item(7), row.Item(5), row.Item(6), row.Item(7), "", "", "", "", "", "")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stores the selected index as the WriteMode string. Mode 0 hides the max-expand controls,
    ''' since the expansion limit is shown only for the other modes.
    ''' </summary>
    Private Sub comboWrtMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboWrtMode.SelectedIndexChanged
        If DataSet1.Tables.Count < 3 Then Exit Sub
        If DataSet1.Tables(2).Rows.Count < 2 Then Exit Sub
        DataSet1.Tables(2).Rows(1).Item(1) = CStr(comboWrtMode.SelectedIndex)
        If comboWrtMode.SelectedIndex = 0 Then
            labMaxExpand.Visible = False
            comboMaxExpand.Visible = False
        Else
            labMaxExpand.Visible = True
            comboMaxExpand.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Only numeric text is stored, as a string, so a half-typed entry does not replace the saved
    ''' decimals.
    ''' </summary>
    Private Sub comboDecimals_TextChanged(sender As Object, e As EventArgs) Handles comboDecimals.TextChanged
        If DataSet1.Tables.Count < 3 Then Exit Sub
        If DataSet1.Tables(2).Rows.Count < 2 Then Exit Sub
        If IsNumeric(comboDecimals.Text) Then
            DataSet1.Tables(2).Rows(0).Item(1) = comboDecimals.Text
        End If
    End Sub

    Private Sub comboFilter_Click(sender As Object, e As EventArgs) Handles comboFilter.Click
    End Sub

    Private Sub comboDecimals_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboDecimals.SelectedIndexChanged
    End Sub

    Private Sub comboMaxExpand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboMaxExpand.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Stores numeric max-expand text into settings row 2; the row-count guard prevents indexing a
    ''' settings table read from a short file before backfilling.
    ''' </summary>
    Private Sub comboMaxExpand_TextChanged(sender As Object, e As EventArgs) Handles comboMaxExpand.TextChanged
        If DataSet1.Tables.Count < 3 Then Exit Sub
        If DataSet1.Tables(2).Rows.Count < 3 Then Exit Sub
        If DataSet1.Tables(2).Rows.Count < 2 Then Exit Sub
        If IsNumeric(comboMaxExpand.Text) Then
            DataSet1.Tables(2).Rows(2).Item(1) = comboMaxExpand.Text
        End If
    End Sub

    ''' <summary>
    ''' The full path of the chosen .xlsx becomes the model name, and txtModelName_TextChanged
    ''' copies it into settings row 3.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "File Excel|*.xlsx"
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        txtModelName.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Writes the text into settings row 3 only once all four settings rows exist; the earlier
    ''' assignment from GridViewSet also passes through here.
    ''' </summary>
    Private Sub txtModelName_TextChanged(sender As Object, e As EventArgs) Handles txtModelName.TextChanged
        If DataSet1.Tables.Count < 3 Then Exit Sub
        If DataSet1.Tables(2).Rows.Count < 4 Then Exit Sub
        If DataSet1.Tables(2).Rows.Count < 3 Then Exit Sub
        If DataSet1.Tables(2).Rows.Count < 2 Then Exit Sub
        DataSet1.Tables(2).Rows(3).Item(1) = txtModelName.Text
    End Sub

    Private Sub labTitle_Click(sender As Object, e As EventArgs) Handles labTitle.Click

    End Sub
End Class
