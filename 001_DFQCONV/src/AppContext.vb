''' <summary>
''' The context that modLaunch runs: an icon in the notification area whose menu opens the
''' settings window or ends the program.
''' </summary>
Public Class AppContext
    Inherits ApplicationContext

    Private WithEvents TrayIcon As New NotifyIcon
    Private WithEvents mnuSettings As New ToolStripMenuItem("Settings...")
    Private WithEvents mnuExit As New ToolStripMenuItem("Exit")

    Public Sub New()
        TrayIcon.Icon = SystemIcons.Application
        TrayIcon.Text = "File Monitor"
        TrayIcon.ContextMenuStrip = New ContextMenuStrip
        TrayIcon.ContextMenuStrip.Items.AddRange(New ToolStripItem() {mnuSettings, mnuExit})
        TrayIcon.Visible = True
    End Sub

    Private Sub mnuSettings_Click(sender As Object, e As EventArgs) Handles mnuSettings.Click, TrayIcon.DoubleClick
        ShowDialog()
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        TrayIcon.Visible = False
        ExitApplication()
    End Sub

End Class
