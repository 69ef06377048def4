''' <summary>
''' Dialog whose OK and Cancel buttons store the choice in DialogResult before closing, so the code
''' that opened it can read which was pressed.
''' </summary>
Public Class dlgZalneria


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgZalneria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gives txtODL the focus on load, so typing goes there first.
        Me.txtODL.Select()
    End Sub

End Class
