''' <summary>
''' Editor of the gauges list Tools.xml (frmDFQInsertion.vb, ToolStripButton3): one row per tool
''' with its name, gauge ID and type (Manual, Mitutoyo or Sylvac), in the shared DataSet2.
''' </summary>
Public Class frmDFQToolsCollection
    Private Sub frmDFQToolsCollection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = frmDFQInspectionPlan.DataSet2
        DataGridView1.DataMember = "Table1"
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        DataGridView1.EndEdit()
        frmDFQInspectionPlan.DataSet2.WriteXml(My.Application.Info.DirectoryPath & "\Tools.xml")
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
