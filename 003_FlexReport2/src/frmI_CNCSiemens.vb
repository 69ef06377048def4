''' <summary>
''' Dialog that lets the user choose a file path and remembers it under "CNCSiemensLastFile": Load
''' restores the stored path into comboFN, the browse button can replace it, OK stores the current
''' text and closes with OK, and Cancel closes without storing.
''' </summary>
Public Class frmI_CNCSiemens

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        AppSettings.SaveSetting("CNCSiemensLastFile", comboFN.Text)
        ' Stores the value set just above.
        AppSettings.SaveSettings()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "Text files|*.txt|All files|*.*"
        ' The path is replaced only when the user confirms the file dialog.
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then comboFN.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub frmI_CNCSiemens_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comboFN.Text = AppSettings.GetSetting("CNCSiemensLastFile")
    End Sub
End Class
