''' <summary>
''' Edits the DFQ settings: on load the six text boxes are filled from AppSettings keys, and the
''' save button writes each box back under the same key before calling SaveSettings. Saving first
''' requires the mode descriptions and the mode K fields to hold the same number of
''' semicolon-separated entries. The folder button starts browsing from the current path text.
''' </summary>
Public Class usrI_DFQInspectionPlan
    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        ' Tests
        If txtModes.Text.Split(";").Count <> txtModesK.Text.Split(";").Count Then
            MsgBox("Numero voci non uguale nelle descrioni e campi K per i modi!", MsgBoxStyle.Exclamation)
            txtModes.Focus()
            Exit Sub
        End If
        ' Save settings
        AppSettings.SaveSetting("DFQ_K_Fase", txtFase.Text)
        AppSettings.SaveSetting("DFQ_K_ModesDescription", txtModes.Text)
        AppSettings.SaveSetting("DFQ_K_Modes", txtModesK.Text)
        AppSettings.SaveSetting("DFQ_K_ModesString", txtModesString.Text)
        AppSettings.SaveSetting("DFQ_LotSizes", txtLotSizes.Text)
        AppSettings.SaveSetting("DFQInspectionPlansPath", txtDFQPath.Text)
        AppSettings.SaveSettings()
    End Sub

    Private Sub butDFQName_Click(sender As Object, e As EventArgs) Handles butDFQName.Click
        ' Seleziona percorso
        FolderBrowserDialog1.SelectedPath = txtDFQPath.Text
        ' Cancelling leaves the current path text unchanged.
        If FolderBrowserDialog1.ShowDialog = DialogResult.Cancel Then Exit Sub
        txtDFQPath.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles labModesK.Click

    End Sub

    Private Sub usrI_DFQInspectionPlan_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtDFQPath.Text = AppSettings.GetSetting("DFQInspectionPlansPath")
        txtFase.Text = AppSettings.GetSetting("DFQ_K_Fase")
        txtModes.Text = AppSettings.GetSetting("DFQ_K_ModesDescription")
        txtModesK.Text = AppSettings.GetSetting("DFQ_K_Modes")
        txtModesString.Text = AppSettings.GetSetting("DFQ_K_ModesString")
        txtLotSizes.Text = AppSettings.GetSetting("DFQ_LotSizes")
    End Sub
End Class
