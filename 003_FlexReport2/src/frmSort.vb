''' <summary>
''' Re-order of the dimensions (Manipulate > Re-order). The caller fills ListBox1 with the methods
''' and the texts; SelectedMethod is the chosen method.
''' </summary>
Public Class frmSort
    Public SelectedMethod As Integer = -1

    Private Sub frmSort_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = myLang.GetV("ORD001")
        Cancel_Button.Text = myLang.GetV("G35")
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        SelectedMethod = ListBox1.SelectedIndex
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
