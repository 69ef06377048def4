''' <summary>
''' Filter of the dimensions (Manipulate > Filter). The caller fills ListBox1 with the methods and
''' the texts; SelectedMethod is the chosen method, TolUsageUpper/TolUsageLower the limits of
''' tolerance usage in % (lower given as a positive number), FilterOOT whether out-of-tolerance
''' dimensions are filtered too.
''' </summary>
Public Class frmFilter
    Public SelectedMethod As Integer = -1
    Public TolUsageUpper As Double
    Public TolUsageLower As Double
    Public FilterOOT As Boolean

    Private Sub frmFilter_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = myLang.GetV("FLT005")
        Cancel_Button.Text = myLang.GetV("G35")
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        SelectedMethod = ListBox1.SelectedIndex
        TolUsageUpper = numUpper.Value
        TolUsageLower = numLower.Value
        FilterOOT = RadioButton2.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
