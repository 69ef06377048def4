''' <summary>
''' The preferences of the monitor: how many points a trend shows and how many measurements make
''' one point.
''' </summary>
Public Class frmSettings

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        numMaxViewedItems.Value = My.Settings.MaxViewedItems
        numSample.Value = My.Settings.Sample
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        My.Settings.MaxViewedItems = numMaxViewedItems.Value
        My.Settings.Sample = numSample.Value
        My.Settings.Save()

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
