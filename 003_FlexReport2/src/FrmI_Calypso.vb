''' <summary>
''' Dialog for choosing a header text file: on load it shows localized labels and restores the last
''' saved path, Button1 fills the path box from a file picker, Button2 saves the path and returns
''' OK, Button3 returns Cancel.
''' </summary>
Public Class frmI_Calypso


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        OpenFileDialog1.Filter = "Text files *Hdr.txt|*hdr.txt|All files|*.*"
        ' Only a confirmed pick replaces the path box text; cancelling the picker leaves any typed
        ' or restored path unchanged.
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Me.comboFN.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        'Salvo file
        AppSettings.SaveSetting("CalypsoLastFile", comboFN.Text)
        My.Settings.Save()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmI_Calypso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.labTitle.Text = myLang.GetV("Calypso0100")
        Me.labFN.Text = myLang.getV("Calypso0110")
        Me.comboFN.Text = AppSettings.GetSetting("CalypsoLastFile")
    End Sub
End Class
