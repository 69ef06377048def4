''' <summary>
''' Dialog for choosing an XML file path, prefilled from the XML01LastFile setting; OK stores the
''' path under that setting and closes with DialogResult.OK, while Cancel closes without storing.
''' </summary>
Public Class frmI_XML01

    Private Sub frmI_XML01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.comboFN.Text = AppSettings.GetSetting("XML01LastFile")
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "XML files *.xml|*.xml|All files|*.*"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' Only fills the box; nothing is stored until OK is pressed.
            Me.comboFN.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AppSettings.SaveSetting("XML01LastFile", Me.comboFN.Text)
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
