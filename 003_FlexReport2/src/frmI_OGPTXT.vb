''' <summary>
''' Dialog for choosing a file path, typed or browsed, that restores the last path on load, and on
''' OK stores it in AppSettings before closing with OK, while Cancel closes without saving.
''' </summary>
Public Class frmI_OGPTXT

    Private Sub frmI_OGPTXT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        comboFN.Text = AppSettings.GetSetting("OGPTXTLastFile")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The path is first stored in AppSettings and then persisted by SaveSettings, so the next
        ' load can restore it.
        AppSettings.SaveSetting("OGPTXTLastFile", comboFN.Text)
        AppSettings.SaveSettings()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The .prt entry comes first, so it is the default filter.
        OpenFileDialog1.Filter = "PRT files *.prt|*.prt|All files|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only runs on OK, so cancelling the browse keeps the existing text.
            comboFN.Text = OpenFileDialog1.FileName
        End If
    End Sub
End Class
