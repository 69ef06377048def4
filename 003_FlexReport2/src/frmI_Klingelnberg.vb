''' <summary>
''' Lets the user choose a CSV file for import and remembers it under "KlingelnbergLastFile". Unlike
''' the FLR dialog, loading does not open the picker; it only fills the box with the last saved
''' path. Button1 opens the picker from that path, and Button2 saves the box text and returns OK.
''' </summary>
Public Class frmI_Klingelnberg
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DialogResult = DialogResult.Cancel
        Close() ' Exit
    End Sub

    Private Sub frmI_Klingelnberg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Language
        Button3.Text = myLang.GetV("G35")                                       'Cancel BTN
        comboFN.Text = CStr(AppSettings.GetSetting("KlingelnbergLastFile"))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SelectCSV()
    End Sub
    Private Function SelectCSV() As Boolean
        ' A missing or malformed saved path can make the Path calls throw, and the picker then
        ' opens at its defaults.
        Try
            Dim directoryPath = IO.Path.GetDirectoryName(CStr(AppSettings.GetSetting("KlingelnbergLastFile")))
            OpenFileDialog1.InitialDirectory = directoryPath
            OpenFileDialog1.FileName = IO.Path.GetFileName(CStr(AppSettings.GetSetting("KlingelnbergLastFile")))
        Catch ex As Exception

        End Try
        OpenFileDialog1.Filter = "CSV files *.csv|*.csv|All files|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            comboFN.Text = OpenFileDialog1.FileName
            Return True
        Else
            ' On cancel, the box goes back to the saved path.
            comboFN.Text = CStr(AppSettings.GetSetting("KlingelnbergLastFile"))

            Return False
        End If
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The box text is saved as it stands, so a path typed by hand is stored without a check
        ' that the file exists.
        AppSettings.SaveSetting("KlingelnbergLastFile", comboFN.Text)
        AppSettings.SaveSettings()
        DialogResult = DialogResult.OK
        Close() ' Exit
    End Sub
End Class
