''' <summary>
''' Gathers two optional inputs in a dialog. On load, it takes its captions from myLang and hides
''' the combo box and the text box. Each input then shows or hides to match its own checkbox. OK and
''' Cancel set DialogResult before closing, so the caller can tell which button ended the dialog.
''' </summary>
Public Class frmDFQPCD
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txtCRI.TextChanged

    End Sub

    Private Sub frmDFQPCD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = myLang.GetV("DFQE07")
        labTitle.Text = myLang.GetV("DFQE07")
        chkTUS.Text = myLang.GetV("DFQE08")
        chkCRI.Text = myLang.GetV("DFQE09")
        OK_Button.Text = myLang.GetV("G01")
        Cancel_Button.Text = myLang.GetV("G02")
        ' Both inputs start hidden. Only the CheckedChanged handlers below reveal them, so an
        ' input stays hidden until its checkbox is toggled.
        comboTUS.Visible = False
        txtCRI.Visible = False
    End Sub

    Private Sub chkTUS_CheckedChanged(sender As Object, e As EventArgs) Handles chkTUS.CheckedChanged
        comboTUS.Visible = chkTUS.Checked
    End Sub

    Private Sub chkCRI_CheckedChanged(sender As Object, e As EventArgs) Handles chkCRI.CheckedChanged
        txtCRI.Visible = chkCRI.Checked
    End Sub
End Class
