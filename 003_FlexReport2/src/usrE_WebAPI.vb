''' <summary>
''' Edits three Web API connection settings. On load, the three text boxes are filled from
''' AppSettings and the save button's caption and tooltip are taken from myLang. Clicking save
''' writes the boxes back under the same keys.
''' </summary>
Public Class usrE_WebAPI

    Private Sub usrE_WebAPI_Load(sender As Object, e As EventArgs) Handles Me.Load

        txtEndPoint.Text = AppSettings.GetSetting("WebApiEndPoint")
        txtAPIKey.Text = AppSettings.GetSetting("WebApiKey")
        txtContentType.Text = AppSettings.GetSetting("WebApiContentType")
        butSave.Text = myLang.GetV("G04")
        butSave.ToolTipText = myLang.GetV("G04")


    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        AppSettings.SaveSetting("WebApiEndPoint", txtEndPoint.Text)
        AppSettings.SaveSetting("WebApiKey", txtAPIKey.Text)
        AppSettings.SaveSetting("WebApiContentType", txtContentType.Text)
        ' Runs only after all three SaveSetting calls, so one call covers the endpoint, key and
        ' content type.
        AppSettings.SaveSettings()

    End Sub
End Class
