' Shows a characteristic grid (SubInspGridDataView) beside a measurement grid (MeasDataGridView),
' colors measurements, and on Button1 exports them to a file. GetCurrentSpec stores the selected
' row's spec limits in shared fields, and ColorNumeric then reads them, so the spec must be loaded
' before coloring. Column 9 of the characteristic grid picks numeric or attribute handling. The
' export copies the InspPlan file to TargetFile. It then appends K-prefixed lines for every
' pairing of a characteristic row with a measurement row, and closes the form.
Imports System.Windows.Forms
Imports DimsManager
Imports SettingsManager
Imports System.Management
Public Class frmDFQClose
    ''' <summary>
    ''' These spec values describe only the most recently loaded characteristic row.
    ''' </summary>
    Private Nominal As Double
    Private UT As Double
    Private LT As Double
    Private USL As Double
    Private LSL As Double
    ''' <summary>
    ''' The export needs InspPlan, TargetFile and wo to be set before Button1 is clicked.
    ''' </summary>
    Public InspPlan As String
    Public TargetFolder As String
    Public TargetFile As String
    Public wo As String

    Private Sub frmDFQClose_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SubInspGridDataView.CurrentCell = SubInspGridDataView(4, 0)
        MeasDataGridView.CurrentCell = MeasDataGridView(3, 0)

        ' Moves the cursor to the first empty measurement in column 3 so entry resumes there; if
        ' none are empty it stays on row 0.
        For Each row As DataGridViewRow In MeasDataGridView.Rows
            If row.Cells(3).Value = "" Then
                MeasDataGridView.CurrentCell = row.Cells(3)
                Exit For
            End If
        Next
        ' Numeric rows load their limits first because ColorNumeric compares against USL and LSL.
        If SubInspGridDataView(9, 0).Value = False Then
            GetCurrentSpec(0)
            ColorNumeric()
        Else
            ColorAttribute()
        End If
        ' Turning off sorting keeps the row order, which the export loop walks by index.
        For Each col As DataGridViewColumn In MeasDataGridView.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        For Each col As DataGridViewColumn In SubInspGridDataView.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
    Private Sub GetCurrentSpec(rownum As Integer)

        Nominal = String2Double(SubInspGridDataView(5, rownum).Value)
        UT = String2Double(SubInspGridDataView(7, rownum).Value)
        LT = String2Double(SubInspGridDataView(6, rownum).Value)
        ' Both tolerances are added, so LT is signed: nominal 10, UT 0.2 and LT -0.1 give limits
        ' of 10.2 and 9.9.
        USL = Nominal + UT
        LSL = Nominal + LT

    End Sub


    Private Sub ColorAttribute()
        Dim i As Integer
        ' Only the exact texts "OK" and "KO" are colored; any other value keeps its current color.
        For i = 1 To MeasDataGridView.RowCount
            If MeasDataGridView(3, i - 1).Value = "OK" Then
                MeasDataGridView(3, i - 1).Style.BackColor = Color.LightGreen
            End If
            If MeasDataGridView(3, i - 1).Value = "KO" Then
                MeasDataGridView(3, i - 1).Style.BackColor = Color.Red
            End If
        Next
    End Sub
    Private Sub ColorNumeric()
        Dim i As Integer
        For i = 1 To MeasDataGridView.RowCount
            ' Empty cells are skipped, and bounds are inclusive: with USL 10.2, a value of 10.2
            ' turns green.
            If MeasDataGridView(3, i - 1).Value <> "" Then
                If String2Double(MeasDataGridView(3, i - 1).Value) > USL Or String2Double(MeasDataGridView(3, i - 1).Value) < LSL Then
                    MeasDataGridView(3, i - 1).Style.BackColor = Color.Red
                Else
                    MeasDataGridView(3, i - 1).Style.BackColor = Color.LightGreen
                End If
            End If
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i, j As Integer
        Dim res As Object
        ' Overwrites TargetFile, so the plan's content becomes the start of the file and the lines
        ' below are appended after it.
        My.Computer.FileSystem.CopyFile(InspPlan, TargetFile, True)
        Dim FNum As Long
        FNum = FreeFile()
        FileOpen(FNum, TargetFile, OpenMode.Append)

        For i = 1 To SubInspGridDataView.RowCount


            ' Selecting each characteristic row raises CellEnter before its measurements are read.
            SubInspGridDataView.CurrentCell = SubInspGridDataView(4, i - 1)
            For j = 1 To MeasDataGridView.RowCount
                Dim res2 As Object

                res = MeasDataGridView(3, j - 1).Value

                ' Attribute rows map "OK" to status 0 and "KO" to 1; any other value leaves the
                ' status blank.
                If SubInspGridDataView(9, i - 1).Value = True Then

                    Select Case res
                        Case "OK"
                            'N°/Num. operazione Status(0=OK, 1=Scrap)
                            res2 = "K0021/" & SubInspGridDataView(2, i - 1).Value & " 0"
                            res = res2
                        Case "KO"
                            res2 = "K0021/" & SubInspGridDataView(2, i - 1).Value & " 1"
                            res = res2
                        Case Else
                            res2 = "K0021/" & SubInspGridDataView(2, i - 1).Value & " "
                            res = res2
                    End Select

                    ' The next line writes the measurement row count times 1000, so 5 rows give
                    ' 5000.
                    Print(FNum, res & vbCrLf)
                    'N°/ Num. Operazione Quantità di unità prodotte totali 
                    Print(FNum, "K0020/" & SubInspGridDataView(2, i - 1).Value & " " & MeasDataGridView.RowCount * 1000 & vbCrLf)
                    ' Each block also writes the timestamp from column 4, the value from column 2,
                    ' and wo.
                    Print(FNum, "K0004/" & SubInspGridDataView(2, i - 1).Value & " " & Format(MeasDataGridView(4, j - 1).Value, "dd.MM.yyyy/HH:mm:ss") & vbCrLf)
                    Print(FNum, "K0014/" & SubInspGridDataView(2, i - 1).Value & " " & MeasDataGridView(2, j - 1).Value & vbCrLf)
                    Print(FNum, "K0053/" & SubInspGridDataView(2, i - 1).Value & " " & wo & vbCrLf)
                Else
                    ' Numeric rows write the raw measurement, or a blank after the key when the
                    ' cell is empty.
                    Select Case res
                        Case ""
                            res2 = "K0001/" & SubInspGridDataView(2, i - 1).Value & " "
                        Case Else
                            res2 = "K0001/" & SubInspGridDataView(2, i - 1).Value & " " & res
                    End Select
                    Print(FNum, res2 & vbCrLf)
                    Print(FNum, "K0004/" & SubInspGridDataView(2, i - 1).Value & " " & Format(MeasDataGridView(4, j - 1).Value, "dd.MM.yyyy/HH:mm:ss") & vbCrLf)
                    Print(FNum, "K0014/" & SubInspGridDataView(2, i - 1).Value & " " & MeasDataGridView(2, j - 1).Value & vbCrLf)
                    Print(FNum, "K0053/" & SubInspGridDataView(2, i - 1).Value & " " & wo & vbCrLf)

                End If
            Next
        Next
        FileClose(FNum)
        Me.Close()
    End Sub

    Private Sub SubInspGridDataView_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles SubInspGridDataView.CellEnter
        MeasDataGridView.CurrentCell = MeasDataGridView(3, 0)

        For Each row As DataGridViewRow In MeasDataGridView.Rows
            If row.Cells(3).Value = "" Then
                MeasDataGridView.CurrentCell = row.Cells(3)
                Exit For
            End If
        Next
        ' Uses the entered row's spec so the colors match the newly selected characteristic.
        If SubInspGridDataView(9, SubInspGridDataView.CurrentRow.Index).Value = False Then
            GetCurrentSpec(e.RowIndex)
            ColorNumeric()
        Else
            ColorAttribute()
        End If
    End Sub
End Class
