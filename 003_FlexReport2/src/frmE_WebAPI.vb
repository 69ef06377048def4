''' <summary>
''' Confirms a Web API export. On load it shows the endpoint stored in the WebApiEndPoint setting,
''' and its buttons only close the form with OK or Cancel for the caller to act on.
''' </summary>
Public Class frmE_WebAPI
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmE_WebAPI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Export Web API"
        labEndPoint.Text = "End point : " & AppSettings.GetSetting("WebApiEndPoint")
    End Sub
End Class
