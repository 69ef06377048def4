' Loads the "IOFMQDSExportName" setting into a text box beside localized captions, and writes the
' edited text back when Save is clicked.
Imports SettingsManager

Public Class usrE_IOFM_QDS
    Private Sub usrE_IOFM_QDS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        labTitle.Text = myLang.GetV("QDS0100")
        labIOFMQDSName.Text = myLang.GetV("QDS0101")
        butSave.Text = myLang.GetV("QDS0102")
        txtIOFMQDSName.Text = CStr(AppSettings.GetSetting("IOFMQDSExportName"))
    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        ' The text is stored exactly as entered, including an empty string, and nothing is
        ' persisted until this click.
        AppSettings.SaveSetting("IOFMQDSExportName", txtIOFMQDSName.Text)
    End Sub
End Class
