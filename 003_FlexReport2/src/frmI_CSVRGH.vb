' A dialog that lets the user pick a CSV file and, on load, shows lot, part number and operator
' values read from a fixed text file. The chosen path is kept in app settings under the key
' "CSVRGHLastFile". Load puts it in the combo box, the browse button starts the file dialog from
' it, and OK saves the combo text back.
Imports System.Windows.Forms
Imports DimsManager

Public Class frmI_CSVRGH

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' The path is saved only on OK, so Cancel leaves the stored last file unchanged.
        AppSettings.SaveSetting("CSVRGHLastFile", comboFN.Text)
        AppSettings.SaveSettings()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmI_CSVRGH_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hFile As Long
        comboFN.Text = AppSettings.GetSetting("CSVRGHLastFile")
        Dim strRead As String
        hFile = FreeFile()
        Try
            ' The first three lines are read as key=value pairs, keeping the text after the first
            ' "=". A line with no "=" throws, and the catch leaves the remaining boxes unfilled.
            FileOpen(hFile, "C:\Hexagon\FlexReport2\CSV_TaylorHobson.txt", OpenMode.Input)
            'Lot
            strRead = LineInput(hFile).Split("=")(1)
            txtLot.Text = strRead
            'P/N
            strRead = LineInput(hFile).Split("=")(1)
            txtPartNumber.Text = strRead
            'Operator
            strRead = LineInput(hFile).Split("=")(1)
            txtOperator.Text = strRead
            FileClose(hFile)
        Catch ex As Exception
            FileClose(hFile)
            Exit Sub
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SelectMEA()
    End Sub
    Private Function SelectMEA() As Boolean
        Try
            ' Any error while splitting the stored path is ignored, so the dialog still opens with
            ' its default folder and name.
            Dim ff As String = IO.Path.GetDirectoryName(AppSettings.GetSetting("CSVRGHLastFile"))
            OpenFileDialog1.InitialDirectory = ff
            OpenFileDialog1.FileName = IO.Path.GetFileName(AppSettings.GetSetting("CSVRGHLastFile"))
        Catch ex As Exception

        End Try
        OpenFileDialog1.Filter = "CSV files *.csv|*.csv|All files|*.*"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            comboFN.Text = OpenFileDialog1.FileName
            Return True
        End If
        ' On cancel the combo box goes back to the saved path, dropping any text typed since the
        ' form loaded.
        comboFN.Text = AppSettings.GetSetting("CSVRGHLastFile")
        Return False
    End Function

End Class 
