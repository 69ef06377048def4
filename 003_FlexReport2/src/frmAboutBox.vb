''' <summary>About box: program version; the licence button shows the licence or trial state.</summary>
Public Class frmAboutBox
    Private Sub frmAboutBox_Load(sender As Object, e As EventArgs) Handles Me.Load
        labVersion.Text = "Version " & myVersion
    End Sub

    Private Sub butLicense_Click(sender As Object, e As EventArgs) Handles butLicense.Click
        LicenseInfo(CLng(AppSettings.GetSetting("CurrentL")))
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub
End Class
