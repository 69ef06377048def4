''' <summary>
''' Records measurements for an inspection plan one cell at a time. The upper grid lists features,
''' and the lower grid holds one value cell per sample of the selected feature: either a number
''' checked against limits or an OK/KO verdict. Values arrive in three ways: typed text confirmed
''' with Enter or Button1, the OK/KO buttons, or gauge text that collects in
''' frmDFQInspectionPlan.kblog and that Timer1 polls until it ends with "&lt;eol&gt;". Every path
''' ends in EnterNumerical or EnterString, which write, color and timestamp the cell, mirror table 2
''' between the two shared datasets, update the feature's fill percentage and advance the cursor.
''' GetCurrentSpec must run for the current feature before coloring or charting, because both read
''' the limits it sets.
''' </summary>
Public Class frmDFQInsertion

    ''' <summary>
    ''' Holds the text typed before a Tab key, with the tab kept; the next Enter prepends it to the
    ''' input box and empties it.
    ''' </summary>
    Private Buffer As String = ""
    ''' <summary>
    ''' Spec of the current feature, set by GetCurrentSpec from feature columns 5 to 7 and read by
    ''' the coloring routines, EnterNumerical and the chart.
    ''' </summary>
    Private Nominal As Double
    Private UT As Double
    Private LT As Double
    Private USL As Double
    Private LSL As Double

    ''' <summary>
    ''' Copied from the selected row of the tools table; ToolType picks the parsing branch in
    ''' EnterNumerical and decides whether the timer polls kblog.
    ''' </summary>
    Private ToolName As String = ""
    Private ToolID As String = ""
    Private ToolType As String = ""
    ''' <summary>
    ''' Must be set before the form loads; the value 1 or 2 sets the direction of the dataset copy
    ''' after each write and the open flag cleared on close.
    ''' </summary>
    Public WindowNumber As Integer
    ''' <summary>
    ''' Set by the features grid CellEnter; when true, InterpretInput ignores gauge text.
    ''' </summary>
    Private IsAttribute As Boolean


    Private Sub frmDFQInsertion_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Ins.(" & WindowNumber & ")"
        ' Moves the cursor to the first empty value cell so entry resumes after samples already
        ' filled; if every cell is filled it stays on row 0.
        FeaturesGridView.CurrentCell = FeaturesGridView(4, 0)
        MeasDataGridView.CurrentCell = MeasDataGridView(3, 0)
        For Each r As DataGridViewRow In MeasDataGridView.Rows
            If r.Cells(3).Value = "" Then
                MeasDataGridView.CurrentCell = r.Cells(3)
                Exit For
            End If
        Next

        ' Column 9 of the feature row decides the mode: False means a numeric feature with limits,
        ' otherwise an OK/KO attribute. GetCurrentSpec(0) runs before ColorNumeric because
        ' coloring compares against the limits it sets.
        If FeaturesGridView(9, 0).Value = False Then
            txtInput.Visible = True
            txtInput.Focus()
            butPass.Visible = False
            butFail.Visible = False
            Button1.Visible = True
            GetCurrentSpec(0)
            ColorNumeric()
            txtInput.Text = ""
            txtInput.Focus()
        Else
            txtInput.Visible = False
            butPass.Visible = True
            butFail.Visible = True
            Button1.Visible = False
            ColorAttribute()
        End If

        ' With sorting off, the displayed row order cannot be changed by a header click, so
        ' index-based cell access and the row-by-row dataset copies keep matching.
        For Each Column As DataGridViewColumn In MeasDataGridView.Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        For Each Column As DataGridViewColumn In FeaturesGridView.Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        MeasDataGridView.Columns(0).Visible = False
        MeasDataGridView.Columns(1).Visible = False

        ' The form starts in manual mode. RefreshTools then sets ToolType through the combo's
        ' selection event when a tool is selected.
        ToolType = "Manual"
        RefreshTools()

        ' Polls the shared kblog every 150 ms; ticks do nothing while the tool type is manual or
        ' empty.
        Timer1.Interval = 150
        Timer1.Start()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        EnterNumerical()
        PictureBox1.Invalidate()
    End Sub

    Private Sub SubInspDataGridView_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles FeaturesGridView.CellEnter
        ' On a feature change the cursor goes back to row 0, then forward to the first empty
        ' sample of the new feature.
        MeasDataGridView.CurrentCell = MeasDataGridView(3, 0)
        labName.Visible = False
        labName.Text = FeaturesGridView(3, FeaturesGridView.CurrentRow.Index).Value & "/" & FeaturesGridView(4, FeaturesGridView.CurrentRow.Index).Value
        For Each r As DataGridViewRow In MeasDataGridView.Rows
            If r.Cells(3).Value = "" Then
                MeasDataGridView.CurrentCell = r.Cells(3)
                Exit For
            End If
        Next

        If FeaturesGridView(9, FeaturesGridView.CurrentRow.Index).Value = False Then
            IsAttribute = False
            ' The input box is shown only for a manual or unnamed tool; with a gauge tool it stays
            ' hidden and values come through the timer.
            If ToolName.ToUpper.StartsWith("MAN") Or ToolName = "" Then
                txtInput.Visible = True
                butPass.Visible = False
                butFail.Visible = False
                Button1.Visible = True
            End If
            GetCurrentSpec(e.RowIndex)
            ColorNumeric()
            txtInput.Text = ""
            txtInput.Focus()
        Else
            IsAttribute = True
            txtInput.Visible = False
            butPass.Visible = True
            butFail.Visible = True
            Button1.Visible = False
            ColorAttribute()
        End If

        labName.Visible = True
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Both tolerances are added to the nominal, so the lower one must be signed: nominal 10,
    ''' column 6 = -0.1, column 7 = 0.2 gives USL 10.2 and LSL 9.9.
    ''' </summary>
    Private Sub GetCurrentSpec(ByVal rownum As Integer)
        Nominal = String2Double(FeaturesGridView(5, rownum).Value)
        UT = String2Double(FeaturesGridView(7, rownum).Value)
        LT = String2Double(FeaturesGridView(6, rownum).Value)
        USL = Nominal + UT
        LSL = Nominal + LT
    End Sub

    ''' <summary>
    ''' Only exact "OK" and "KO" cells are recolored; any other content keeps its color.
    ''' </summary>
    Private Sub ColorAttribute()
        For i As Integer = 1 To MeasDataGridView.RowCount
            If MeasDataGridView(3, i - 1).Value = "OK" Then
                MeasDataGridView(3, i - 1).Style.BackColor = Color.LightGreen
            End If
            If MeasDataGridView(3, i - 1).Value = "KO" Then
                MeasDataGridView(3, i - 1).Style.BackColor = Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empty cells are skipped; a value is red only when strictly outside LSL..USL, so a value
    ''' equal to a limit is green.
    ''' </summary>
    Private Sub ColorNumeric()
        For i As Integer = 1 To MeasDataGridView.RowCount
            If MeasDataGridView(3, i - 1).Value <> "" Then
                If String2Double(MeasDataGridView(3, i - 1).Value) > USL Or String2Double(MeasDataGridView(3, i - 1).Value) < LSL Then
                    MeasDataGridView(3, i - 1).Style.BackColor = Color.Red
                Else
                    MeasDataGridView(3, i - 1).Style.BackColor = Color.LightGreen
                End If
            End If
        Next
    End Sub

    Private Sub EnterNumerical()
        If MeasDataGridView.SelectedCells.Count = 0 Then
            Exit Sub
        End If
        ' Works on the row of the first selected cell; without a selection nothing happens.
        Dim x As Integer = MeasDataGridView.SelectedCells(0).RowIndex

        Debug.Print(WindowNumber & " - " & txtInput.Text)

        ' 9999.9999 marks "nothing read"; any branch that rejects its input leaves it unchanged,
        ' and the check before writing then exits. A reading exactly equal to it is also dropped.
        Dim value As Double = 9999.9999

        If ToolType = "" Or ToolType.ToUpper.StartsWith("MAN") Then
            ' Non-numeric manual text is cleared and refocused, leaving the marker value.
            If Not StringIsNumeric(txtInput.Text) Then
                txtInput.Text = ""
                txtInput.Focus()
            Else
                If MeasDataGridView(3, x).Value <> "" Then
                End If
                value = String2Double(txtInput.Text)
            End If
        End If

        ' This type sends one field: its first seven characters must match ToolID, ignoring case,
        ' the eighth is skipped, and the rest is the number with "m" trimmed from both ends. A
        ' matching ID, a separator and "12.50mm" yield 12.50. Text under eight characters or
        ' containing a tab leaves the marker.
        If ToolType = "Mitutoyo" Then
            Dim SlittedStr As String() = txtInput.Text.Split(vbTab)
            If SlittedStr(0).Length < 8 Then
                Exit Sub
            End If
            If SlittedStr.Count = 1 Then
                If SlittedStr(0).Substring(0, 7).ToLower = ToolID.ToLower Then
                    If MeasDataGridView(3, x).Value <> "" Then
                        ' The timer is stopped while the overwrite prompt is open so ticks cannot
                        ' re-run this on the same pending kblog; answering No clears kblog and
                        ' keeps the old value.
                        Timer1.Stop()
                        If MsgBox("Il valore esiste già! Sovascrivere?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            frmDFQInspectionPlan.kblog = ""
                            Timer1.Start()
                            Exit Sub
                        End If
                        Timer1.Start()
                    End If
                    value = String2Double(SlittedStr(0).Substring(8).Trim(CChar("m")))
                    Console.Beep(300, 300)
                    ' Clearing kblog after a read keeps the next tick from entering the same
                    ' reading again.
                    frmDFQInspectionPlan.kblog = ""
                Else
                    txtInput.Text = ""
                    Exit Sub
                End If
            End If
        End If
        ' This type must send exactly two tab-separated fields, ToolID (case ignored) and then the
        ' number.
        If ToolType = "Sylvac" Then
            Dim SlittedStr As String() = txtInput.Text.Split(vbTab)
            If SlittedStr.Count <> 2 Then
                Exit Sub
            End If
            If SlittedStr(0).ToLower = ToolID.ToLower Then
                If MeasDataGridView(3, x).Value <> "" Then
                    Timer1.Stop()
                    If MsgBox("Il valore esiste già! Sovascrivere?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        frmDFQInspectionPlan.kblog = ""
                        Timer1.Start()
                        Exit Sub
                    End If
                    Timer1.Start()
                End If
                value = String2Double(SlittedStr(1))
                Console.Beep(300, 300)
                frmDFQInspectionPlan.kblog = ""
            Else
                txtInput.Text = ""
                Exit Sub
            End If
        End If

        If value = 9999.9999 Then
            Exit Sub
        End If

        ' The decimal count comes from the DFQDecimalsOverride setting; column 4 gets the entry
        ' time.
        MeasDataGridView(3, x).Value = Double2String(value, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), False)
        MeasDataGridView(4, x).Value = Now

        If String2Double(value) > USL Or String2Double(value) < LSL Then
            MeasDataGridView(3, x).Style.BackColor = Color.Red
        Else
            MeasDataGridView(3, x).Style.BackColor = Color.LightGreen
        End If

        ' Window 1 copies each row of table 2 from ManDataSet into ManDataSetA, and window 2
        ' copies the other way. Both loops are bounded by ManDataSetA's row count, so ManDataSet's
        ' table needs at least as many rows.
        If WindowNumber = 1 Then
            For i As Integer = 0 To frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows.Count - 1
                frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows(i).ItemArray = frmDFQInspectionPlan.ManDataSet.Tables(2).Rows(i).ItemArray
            Next
        End If
        If WindowNumber = 2 Then
            For i As Integer = 0 To frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows.Count - 1
                frmDFQInspectionPlan.ManDataSet.Tables(2).Rows(i).ItemArray = frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows(i).ItemArray
            Next
        End If

        ' Column 10 of the current feature receives the fill percentage.
        FeaturesGridView(10, FeaturesGridView.CurrentRow.Index).Value = CalcPercantage()

        ' Moves to the next sample. After the last one it jumps to the next feature with a long
        ' beep, which fires the features CellEnter and reloads the spec and input mode. On the
        ' last feature the cursor stays put.
        If x < MeasDataGridView.RowCount - 1 Then
            MeasDataGridView.CurrentCell = MeasDataGridView(3, x + 1)
        Else
            If FeaturesGridView.CurrentRow.Index < FeaturesGridView.RowCount - 1 Then
                Console.Beep(2000, 1000)
                FeaturesGridView.CurrentCell = FeaturesGridView(3, FeaturesGridView.CurrentRow.Index + 1)
            End If
        End If
        txtInput.Text = ""
        txtInput.Focus()
    End Sub

    ''' <summary>
    ''' Empties the selected value, still stamps the time and resets the color; it moves down but
    ''' never jumps to the next feature.
    ''' </summary>
    Private Sub ResetValue()
        If MeasDataGridView.SelectedCells.Count = 0 Then
            Exit Sub
        End If
        Dim x As Integer = MeasDataGridView.SelectedCells(0).RowIndex

        MeasDataGridView(3, x).Value = ""
        MeasDataGridView(4, x).Value = Now

        MeasDataGridView(3, x).Style.BackColor = Color.White

        FeaturesGridView(10, FeaturesGridView.CurrentRow.Index).Value = CalcPercantage()

        If x < MeasDataGridView.RowCount - 1 Then
            MeasDataGridView.CurrentCell = MeasDataGridView(3, x + 1)
        Else

        End If
        txtInput.Text = ""
        txtInput.Focus()

        If WindowNumber = 1 Then
            For i As Integer = 0 To frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows.Count - 1
                frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows(i).ItemArray = frmDFQInspectionPlan.ManDataSet.Tables(2).Rows(i).ItemArray
            Next
        End If
        If WindowNumber = 2 Then
            For i As Integer = 0 To frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows.Count - 1
                frmDFQInspectionPlan.ManDataSet.Tables(2).Rows(i).ItemArray = frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows(i).ItemArray
            Next
        End If

        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Asks before overwriting any non-empty cell, even with the same verdict; No leaves everything
    ''' unchanged.
    ''' </summary>
    Private Sub EnterString(ByVal Str As String)
        If MeasDataGridView.SelectedCells.Count = 0 Then
            Exit Sub
        End If
        Dim x As Integer = MeasDataGridView.SelectedCells(0).RowIndex

        If MeasDataGridView(3, x).Value <> "" Then
            If MsgBox("Il valore esiste già! Sovascrivere?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        MeasDataGridView(3, x).Value = Str
        MeasDataGridView(4, x).Value = Now

        If Str = "OK" Then
            MeasDataGridView(3, x).Style.BackColor = Color.LightGreen
        End If

        If Str = "KO" Then
            MeasDataGridView(3, x).Style.BackColor = Color.Red
        End If

        If WindowNumber = 1 Then
            For i As Integer = 0 To frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows.Count - 1
                frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows(i).ItemArray = frmDFQInspectionPlan.ManDataSet.Tables(2).Rows(i).ItemArray
            Next
        End If
        If WindowNumber = 2 Then
            For i As Integer = 0 To frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows.Count - 1
                frmDFQInspectionPlan.ManDataSet.Tables(2).Rows(i).ItemArray = frmDFQInspectionPlan.ManDataSetA.Tables(2).Rows(i).ItemArray
            Next
        End If

        FeaturesGridView(10, FeaturesGridView.CurrentRow.Index).Value = CalcPercantage()

        If x < MeasDataGridView.RowCount - 1 Then
            MeasDataGridView.CurrentCell = MeasDataGridView(3, x + 1)
        Else
            If FeaturesGridView.CurrentRow.Index < FeaturesGridView.RowCount - 1 Then
                FeaturesGridView.CurrentCell = FeaturesGridView(3, FeaturesGridView.CurrentRow.Index + 1)
            End If
        End If
        txtInput.Text = ""
        txtInput.Focus()
        ' Focus ends on the features grid, since attribute entry uses the buttons rather than the
        ' text box.
        FeaturesGridView.Focus()
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Counts filled cells of any kind, OK, KO or numeric, in or out of limits: 3 filled of 5 gives
    ''' 60.
    ''' </summary>
    Private Function CalcPercantage()
        Dim OKNum As Integer = 0
        For Each dr As DataGridViewRow In MeasDataGridView.Rows
            If dr.Cells(3).Value <> "" Then
                OKNum += 1
            End If
        Next
        Return 100 * (OKNum / MeasDataGridView.Rows.Count)
    End Function

    Private Sub txtInput_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles txtInput.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            ' The text so far is kept with a trailing tab so that the Enter handler can rebuild a
            ' tab-separated line from the two parts.
            Buffer = txtInput.Text & vbTab
        End If
    End Sub

    Private Sub txtInput_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInput.KeyDown
        ' Each key in manual mode empties kblog, so no text is left pending there if a gauge tool
        ' is selected later.
        If ToolType = "" Or ToolType.ToUpper.StartsWith("MAN") Then
            frmDFQInspectionPlan.kblog = ""
            If e.KeyCode = Keys.Return Then
                txtInput.Text = Buffer & txtInput.Text
                Buffer = ""
                EnterNumerical()
                e.Handled = True
                e.SuppressKeyPress = True
                PictureBox1.Invalidate()
            End If
        End If
    End Sub

    Private Sub InterpretInput()
        If IsAttribute Then Exit Sub
        ' The end marker is removed and the text goes through txtInput, so EnterNumerical parses
        ' it exactly like typed text.
        txtInput.Text = frmDFQInspectionPlan.kblog.Replace("<eol>", "")
        EnterNumerical()
        PictureBox1.Invalidate()
    End Sub

    Private Sub butPass_Click(sender As Object, e As EventArgs) Handles butPass.Click
        EnterString("OK")
    End Sub

    Private Sub butFail_Click(sender As Object, e As EventArgs) Handles butFail.Click
        EnterString("KO")
    End Sub

    Private Sub MeasDataGridView_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles MeasDataGridView.CellEnter
        txtInput.Text = ""
        txtInput.Focus()
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        DrawChart(e.Graphics, PictureBox1.Width, PictureBox1.Height)
    End Sub

    ''' <summary>
    ''' Draws one bar per sample, each pw divided by the row count wide, in row order; empty cells
    ''' leave a gap.
    ''' </summary>
    Private Sub DrawChart(ByVal g As Graphics, ByVal pw As Single, ByVal ph As Single)
        If FeaturesGridView(9, FeaturesGridView.CurrentRow.Index).Value = False Then
            g.Clear(Color.White)
            g.DrawLine(Pens.Blue, 0, ph / 4, pw, ph / 4)
            g.DrawLine(Pens.Blue, 0, 3 * ph / 4, pw, 3 * ph / 4)

            Dim xx As Single = 0
            Dim ww As Single = pw / (MeasDataGridView.Rows.Count)

            For Each dr As DataGridViewRow In MeasDataGridView.Rows
                If dr.Cells(3).Value <> "" Then
                    Dim val As Single = String2Double(dr.Cells(3).Value)
                    Dim ff As Single
                    ' With nominal 0 and LT 0, ff is the value over UT and the bar rises from the
                    ' 3ph/4 line by ff times ph/2, so ff 1 reaches the ph/4 line. UT 0.5 and a
                    ' value of 0.25 give ff 0.5, a bar up to ph/2.
                    If Nominal = 0 And LT = 0 Then
                        'unilateral higher than
                        ff = val / UT
                        ' A zero reading is raised to 0.03 so it still shows as a sliver.
                        If ff = 0 Then ff = 0.03
                        If Math.Abs(ff) > 1 Then
                            g.FillRectangle(Brushes.Red, xx, ph * 0.75F - ff * (ph / 2), ww, ff * (ph / 2))
                        Else
                            g.FillRectangle(Brushes.Green, xx, ph * 0.75F - ff * (ph / 2), ww, ff * (ph / 2))
                        End If
                    Else
                        ' ff is the distance from the midpoint of the limits in half-widths, and
                        ' the lines at ph/4 and 3ph/4 mark the limits. Nominal 10, LT -0.1, UT 0.2
                        ' give a midpoint of 10.05 and a half-width of 0.15: 10.2 gives ff 1, a
                        ' green bar to the line, and 10.35 gives ff 2, red.
                        ff = (val - (USL + LSL) / 2) / ((USL - LSL) / 2)
                        If ff = 0 Then ff = +0.03
                        If Math.Abs(ff) > 1 Then
                            ' Negative ff is drawn downward from the center with the positive
                            ' height -ff times ph/4.
                            If ff > 0 Then
                                g.FillRectangle(Brushes.Red, xx, ph / 2 - ff * (ph / 4), ww, ff * (ph / 4))
                            Else
                                g.FillRectangle(Brushes.Red, xx, ph / 2, ww, -ff * (ph / 4))
                            End If
                        Else
                            If ff > 0 Then
                                g.FillRectangle(Brushes.Green, xx, ph / 2 - ff * (ph / 4), ww, ff * (ph / 4))
                            Else
                                g.FillRectangle(Brushes.Green, xx, ph / 2, ww, -ff * (ph / 4))
                            End If
                        End If
                    End If
                End If
                xx += ww
            Next
        Else
            ' KO draws a red quarter-height bar below the center line and OK a green one above it;
            ' other values draw nothing.
            g.Clear(Color.White)
            g.DrawLine(Pens.Black, 0, ph / 2, pw, ph / 2)

            Dim xx As Single = 0
            Dim ww As Single = pw / (MeasDataGridView.Rows.Count)
            For Each dr As DataGridViewRow In MeasDataGridView.Rows
                If dr.Cells(3).Value = "KO" Then
                    g.FillRectangle(Brushes.Red, xx, ph / 2, ww, ph / 4)
                End If
                If dr.Cells(3).Value = "OK" Then
                    g.FillRectangle(Brushes.Green, xx, ph / 4, ww, ph / 4)
                End If
                xx += ww
            Next
        End If

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' The dialog is modal. Afterwards the list is rebuilt from the in-memory DataSet2 without
        ' rereading Tools.xml and with nothing selected, so the tool fields keep their previous
        ' values until a tool is picked.
        frmDFQToolsCollection.ShowDialog()

        comboTool.Items.Clear()
        For Each r As DataRow In frmDFQInspectionPlan.DataSet2.Tables("Table1").Rows
            comboTool.Items.Add(r(0))
        Next
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Polls only for gauge tools; a reading is complete once kblog ends with "<eol>".
        If Not (ToolType = "" Or ToolType.ToUpper.StartsWith("MAN")) Then
            Dim xx As String = frmDFQInspectionPlan.kblog
            If xx.EndsWith("<eol>") Then
                InterpretInput()
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ResetValue()
    End Sub

    Private Sub MeasDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles MeasDataGridView.CellContentClick

    End Sub

    Private Sub frmDFQInsertion_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If WindowNumber = 1 Then frmDFQInspectionPlan.Window1IsOpen = False
        If WindowNumber = 2 Then frmDFQInspectionPlan.Window2IsOpen = False
    End Sub

    Private Sub FeaturesGridView_KeyDown(sender As Object, e As KeyEventArgs) Handles FeaturesGridView.KeyDown
        ' Enter and Tab are swallowed here; the combo and the measurement grid handlers below
        ' repeat the same rule.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            e.SuppressKeyPress = True
        Else
            e.SuppressKeyPress = False
        End If
    End Sub

    Private Sub comboTool_Click(sender As Object, e As EventArgs) Handles comboTool.Click
    End Sub

    Private Sub MeasDataGridView_KeyDown(sender As Object, e As KeyEventArgs) Handles MeasDataGridView.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            e.SuppressKeyPress = True
        Else
            e.SuppressKeyPress = False
        End If
    End Sub

    Private Sub comboTool_KeyDown(sender As Object, e As KeyEventArgs) Handles comboTool.KeyDown
        Debug.Print(e.KeyCode)
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            e.SuppressKeyPress = True
        Else
            e.SuppressKeyPress = False
        End If
    End Sub

    Private Sub FeaturesGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles FeaturesGridView.CellContentClick
    End Sub

    Private Sub RefreshTools()
        ' Reloads the tools table from Tools.xml beside the executable when it exists; otherwise
        ' DataSet2's current contents are used. Either way DataSet2 must contain "Table1".
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Tools.xml") Then
            frmDFQInspectionPlan.DataSet2.Clear()
            frmDFQInspectionPlan.DataSet2.ReadXml(My.Application.Info.DirectoryPath & "\Tools.xml")
        End If

        comboTool.Items.Clear()
        For Each r As DataRow In frmDFQInspectionPlan.DataSet2.Tables("Table1").Rows
            comboTool.Items.Add(r(0))
        Next
        Try
            ' With an empty list, setting index 0 throws; the catch leaves the form in the manual
            ' mode set by Load.
            comboTool.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub comboTool_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboTool.SelectedIndexChanged
        ' Column 0 is the name, 1 the ID and 2 the type; with duplicate names the last match wins,
        ' and with no match the previous values stay.
        For Each r As DataRow In frmDFQInspectionPlan.DataSet2.Tables("Table1").Rows
            If r(0) = comboTool.Text Then
                ToolName = r(0)
                ToolID = r(1).ToString
                ToolType = r(2).ToString
            End If
        Next

        ' Visibility follows the name prefix, while EnterNumerical and the timer follow ToolType.
        If ToolName.ToUpper.StartsWith("MAN") Or ToolName = "" Then
            txtInput.Enabled = True
            txtInput.Visible = True
            Button1.Visible = True
        Else
            txtInput.Enabled = False
            txtInput.Visible = False
            Button1.Visible = False
        End If

        FeaturesGridView.Focus()

        Me.Text = "Ins.(" & WindowNumber & ") " & ToolName
    End Sub

End Class
