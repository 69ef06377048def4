''' <summary>
''' Lets the user choose an FLR file to import, and whether to keep measurements already loaded.
''' Loading the form opens the file picker straight away and cancels the dialog if the user backs
''' out. The picker starts at the path saved under "FLRLastFile". Button2 saves that path and the
''' keep flag, then returns OK to the caller.
''' </summary>
Public Class frmI_FLR

    Private Sub frmI_FLR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the picker is cancelled on load, the form closes with Cancel, so the caller gets
        ' Cancel and no file.
        If Not SelectFLR() Then
            DialogResult = DialogResult.Cancel
            Close()
        End If
        'Language

        labTitle.Text = myLang.GetV("FLRI01")                                   'Import FLR file
        chkKeep.Text = myLang.GetV("FLRI02")                                    'Keep loaded measurements
        Button3.Text = myLang.GetV("G35")                                       'Cancel BTN


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DialogResult = DialogResult.Cancel
        Close() ' Exit

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The combo text is saved as it stands, including a path typed by hand, and becomes the
        ' picker's starting point next time.
        AppSettings.SaveSetting("FLRLastFile", comboFN.Text)
        AppSettings.SaveSetting("FLRKeepOnLoad", chkKeep.Checked, GetType(Boolean))         'Save keep on load
        AppSettings.SaveSettings()
        DialogResult = DialogResult.OK
        Close() ' Exit
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SelectFLR()
    End Sub

    Private Function SelectFLR() As Boolean
        ' An empty or malformed saved path can make the Path calls throw, and the empty Catch then
        ' leaves the picker at its defaults.
        Try
            Dim directoryPath = IO.Path.GetDirectoryName(CStr(AppSettings.GetSetting("FLRLastFile")))
            OpenFileDialog1.InitialDirectory = directoryPath
            OpenFileDialog1.FileName = IO.Path.GetFileName(CStr(AppSettings.GetSetting("FLRLastFile")))
        Catch ex As Exception

        End Try
        OpenFileDialog1.Filter = "FLR files *.flr|*.flr|All files|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            comboFN.Text = OpenFileDialog1.FileName
            Return True
        Else
            ' On cancel, the box goes back to the last saved path and drops any text typed by
            ' hand.
            comboFN.Text = CStr(AppSettings.GetSetting("FLRLastFile"))

            Return False
        End If
    End Function

End Class
