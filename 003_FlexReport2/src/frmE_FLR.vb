''' <summary>
''' Lets the user choose a destination .flr file and remembers it in application settings between
''' uses, or, in PCD file mode, writes an export command into the active PCDLRN part program
''' instead. The OK button saves the path and returns OK. The PCDMIS button asks frmDFQPCD for TUS
''' and CRI options, adds a command holding the directory, file name and options, and returns Yes.
''' Callers must set ImportMode before showing the form, because Load reads it.
''' </summary>
Public Class frmE_FLR
    Public ImportMode As Integer
    Private Sub frmE_FLR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        labTitle.Text = myLang.GetV("FLRE01")
        butPCDMIS.Text = myLang.GetV("FLRE02")
        OK_Button.Text = myLang.GetV("FLRE03")
        Cancel_Button.Text = myLang.GetV("G35")
        comboDst.Text = AppSettings.GetSetting("FLRELastFile")
        ' The PCDMIS button stays visible only when ImportMode equals ImportModes.PCDFile.
        If ImportMode <> ImportModes.PCDFile Then butPCDMIS.Visible = False
    End Sub

    Private Sub Cancel_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        AppSettings.SaveSetting("FLRELastFile", comboDst.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub butPCDMIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPCDMIS.Click
        Dim myApp As Object, myprg As Object, myComd As Object, tus As String, cri As String
        Dim apici As String
        Dim myForm As frmDFQPCD

        ' A blank path stops here, so the command never gets an empty DIR or NAM.
        If Trim(comboDst.Text) = "" Then comboDst.Focus() : Exit Sub
        myForm = New frmDFQPCD
        If myForm.ShowDialog() <> Windows.Forms.DialogResult.OK Then myForm.Dispose() : Exit Sub
        ' An unchecked TUS sends "0", and an unchecked CRI sends an empty string.
        If myForm.chkTUS.Checked Then
            tus = myForm.comboTUS.Text
        Else
            tus = "0"
        End If
        If myForm.chkCRI.Checked Then
            cri = myForm.txtCRI.Text
        Else
            cri = ""
        End If
        myForm.Dispose()

        ' Chr(34) is a double quote, and every value is wrapped in it. For example, C:\Out\a.flr
        ' gives DIR "C:\Out" and NAM "a.flr".
        apici = Chr(34)
        If frmMain.PCDExists(True) = False Then
            MsgBox(myLang.GetV("MSG04"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        myApp = CreateObject("PCDLRN.Application")
        myprg = myApp.ActivePartProgram.Commands
        myComd = myprg.Add(12346, True)
        myComd.PutText("FLR_EXPORT", 2, 0)

        myComd.PutText("Main", 195, 1)
        myComd.PutText("C:\Hexagon\FlexReport2\FlexReport2.bas", 152, 1)
        myComd.PutText("MODE", 133, 1)
        myComd.PutText(apici & "FLR" & apici, 134, 1)
        myComd.PutText("DIR", 133, 2)
        myComd.PutText(apici & System.IO.Path.GetDirectoryName(comboDst.Text) & apici, 134, 2)
        myComd.PutText("NAM", 133, 3)
        myComd.PutText(apici & System.IO.Path.GetFileName(comboDst.Text) & apici, 134, 3)
        myComd.PutText("CRI", 133, 4)
        myComd.PutText(apici & cri & apici, 134, 4)
        myComd.PutText("TUS", 133, 5)
        myComd.PutText(apici & tus & apici, 134, 5)
        myComd.ReDraw()
        myComd.Mark()
        MsgBox(myLang.GetV("G36"), MsgBoxStyle.Information)
        ' Yes is different from the OK button's result, so the caller can tell which path closed
        ' the dialog.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        SaveFileDialog1.Filter = "File FLR|*.flr"
        SaveFileDialog1.OverwritePrompt = False
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim s As String
        s = SaveFileDialog1.FileName
        ' The check ignores case. "report" becomes "report.flr", and "a.FLR" is left as it is.
        If UCase(s).EndsWith(".FLR") = False Then s = s & ".flr"
        comboDst.Text = s
    End Sub
End Class
