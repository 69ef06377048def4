''' <summary>
''' Lets the user choose a text file name: it loads localized labels, prefills the last saved name,
''' and saves the name only when closing with OK.
''' </summary>
Public Class frmI_QDS

    Private Sub frmI_QDS_Load(sender As Object, e As EventArgs) Handles Me.Load
        labTitle.Text = myLang.GetV("QDSI001")
        labFN.Text = myLang.GetV("QDSI006")
        ' Prefills the name saved by the OK handler, so the previous choice reappears.
        comboFN.Text = AppSettings.GetSetting("QDSLastFile")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AppSettings.SaveSetting("QDSLastFile", comboFN.Text)
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Closes without saving, so the stored name stays as it was.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "Text files *.txt|*.txt|All files|*.*"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' Only an OK in the file dialog replaces the name; cancelling keeps the current text.
            comboFN.Text = OpenFileDialog1.FileName
        End If
    End Sub
End Class
