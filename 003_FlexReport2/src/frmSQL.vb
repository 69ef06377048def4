''' <summary>
''' Inserts an SQL export command into the active PC-DMIS part program, or lets the user confirm or
''' cancel, reporting the choice through DialogResult: Yes after insertion, OK or Cancel otherwise.
''' On load, captions come from myLang, and the PC-DMIS button is hidden unless the caller set
''' ImportMode to ImportModes.PCDFile.
''' </summary>
Public Class frmSQL

    Public ImportMode As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub butPCDMIS_Click(sender As System.Object, e As System.EventArgs) Handles butPCDMIS.Click
        'create the SQL export command in PC-DMIS
        Dim q As String = Chr(34)
        Dim PCD, Cmds, CmdAdd
        ' Stops with a warning before any PC-DMIS object is created when frmMain.PCDExists(True)
        ' returns False.
        If frmMain.PCDExists(True) = False Then MsgBox(myLang.GetV("MSG04"), MsgBoxStyle.Exclamation) : Exit Sub
        PCD = CreateObject("PCDLRN.Application")
        Cmds = PCD.ActivePartProgram.Commands
        CmdAdd = Cmds.Add(12346, True)
        ' Each PutText writes one value into the new command, addressed by a field number and an
        ' index.
        CmdAdd.PutText("SQL_EXPORT", 2, 0)
        CmdAdd.PutText("Main", 195, 1)
        CmdAdd.PutText("C:\Hexagon\FlexReport2\FlexReport2.bas", 152, 1)
        CmdAdd.PutText("MODE", 133, 1)
        ' The mode value is wrapped in double quotes built from Chr(34).
        CmdAdd.PutText(q & "SQL" & q, 134, 1)
        CmdAdd.ReDraw()
        CmdAdd.Mark()
        MsgBox(myLang.GetV("G36"), vbInformation)
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub frmSQL_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        labTitle.Text = myLang.GetV("SQL01")
        butPCDMIS.Text = myLang.GetV("ESE0104")
        OK_Button.Text = myLang.GetV("ESE0105")
        Cancel_Button.Text = myLang.GetV("G35")
        If ImportMode <> ImportModes.PCDFile Then butPCDMIS.Visible = False
    End Sub


End Class
