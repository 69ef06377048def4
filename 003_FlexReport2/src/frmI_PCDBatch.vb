Imports DimsManager
Imports SettingsManager
Public Class frmI_PCDBatch
    Dim IsImporting As Boolean
    Private Sub frmI_PCDBatch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = myLang.GetV("PCBAT0")
        labTitle.Text = myLang.GetV("PCBAT1")
        butSel.Text = myLang.GetV("PCBAT2")
        Button2.Text = myLang.GetV("PCBAT3")
        IsImporting = False
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        myDims.Inspections.Clear()
        Me.Cursor = Cursors.WaitCursor
        IsImporting = True
        BackgroundWorker1.RunWorkerAsync()

    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
    Handles BackgroundWorker1.DoWork
        LoadDims()
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles BackgroundWorker1.RunWorkerCompleted
        ' Must be cleared before Close so FormClosing does not ask for confirmation.
        IsImporting = False
        Me.Cursor = Cursors.Default
        ' A run that failed is shown, and the dialog does not report success.
        If e.Error IsNot Nothing Then MsgBox(e.Error.Message, MsgBoxStyle.Critical)
        Me.DialogResult = If(e.Error Is Nothing, DialogResult.OK, DialogResult.Abort)
        Me.Close()
    End Sub
    Private Sub LoadDims()

        ' A second click would call RunWorkerAsync on the busy worker, which throws. This runs on
        ' the worker thread, so the dialog's button is changed on the dialog's own thread.
        Me.Invoke(Sub() Button2.Enabled = False)
        ' The window that opened this dialog: on this worker thread the name frmMain would stand
        ' for another (default) instance, not the one on screen.
        Dim mfrmMain As frmMain = Me.Owner
        Dim i As Integer
        i = 0
        For Each Row As DataRow In DataSet1.Tables(0).Rows
            Dim sPath As String
            ' Item(1) is Folder and Item(0) is File Name, per the table's column order.
            sPath = Row.Item(1) & "\" & Row.Item(0)
            myDims.LoadPP(sPath)
            ' i counts the rows already done, so with 4 rows the third row shows 50 % here and 75
            ' % after the increment. An empty table never enters the loop, so there is no division
            ' by zero.
            Me.Invoke(Sub()
                          Me.Button2.Text = "Progress : " & CInt(100 * i / DataSet1.Tables(0).Rows.Count) & " %"
                          Me.Button2.Refresh()
                      End Sub)
            i = i + 1
            ' Inspection names are 1-based because i is incremented first.
            myDims.LoadInspectionFromPCD(CStr(i), CBool(AppSettings.GetSetting("PCDMakeInvisibleOnImport")), CInt(AppSettings.GetSetting("PCDDatumTypePattern")), "C:\Example\flexreport2\flexreport2.txt", CInt(AppSettings.GetSetting("PCDSplitTPAndSize")))
            myDims.LoadInspectionFromTXT("c:\Example\FlexReport2\flexreport2.txt", CStr(i), CInt(AppSettings.GetSetting("DFQDecimalsOverride")), "", 0.0)
            ' i - 1 is the index of the inspection just loaded (the list is cleared before the run).
            myDims.CalcDev(i - 1)
            myDims.CalcSL(i - 1)
            myDims.CalcOOT(i - 1)
            myDims.ASCIIGraph(i - 1, CInt(AppSettings.GetSetting("ViewDecimals")))
            If CBool(AppSettings.GetSetting("UseAxesDictionary")) Then
                myDims.ApplyDictionary(i - 1, My.Application.Info.DirectoryPath & "\AxesDict.xml")
            End If
            mfrmMain.SaveInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
            ' The main window's grids are bound to DataSetView: it and the status bar are updated on
            ' the window's own thread, so a repaint never meets rows being replaced here.
            mfrmMain.Invoke(Sub()
                                mfrmMain.UpdateStatusBar(0)
                                myDims.ToDataSet(0, mfrmMain.DataSetView, CInt(AppSettings.GetSetting("ViewDecimals")), CInt(AppSettings.GetSetting("AnglesVisualization")))
                            End Sub)
            Me.Invoke(Sub() Me.Button2.Text = "Progress : " & CInt(100 * i / DataSet1.Tables(0).Rows.Count) & " %")
        Next Row

    End Sub

    Private Sub butSel_Click(sender As Object, e As EventArgs) Handles butSel.Click
        OpenFileDialog1.Filter = "PRG files|*.prg"
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim FilesPath As String() = OpenFileDialog1.FileNames
            For Each FilePath As String In FilesPath
                Dim FileName As String = My.Computer.FileSystem.GetName(FilePath)
                Dim Folder As String = My.Computer.FileSystem.GetParentPath(FilePath)
                ' Selecting the same file again adds another row, so it is imported twice.
                DataSet1.Tables(0).Rows.Add(FileName, Folder)
            Next
        End If
    End Sub

    Private Sub frmI_PCDBatch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If IsImporting Then
            If MessageBox.Show(myLang.GetV("PCBAT4"), "FlexReport2", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then

                e.Cancel = True
            End If
        End If

    End Sub
End Class
