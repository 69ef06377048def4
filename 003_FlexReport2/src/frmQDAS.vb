''' <summary>
''' Collects the DFQ export settings and can insert a DFQ export command into the PC-DMIS part
''' program that is open. On load it fills captions from the language table and shows the default
''' name and folder taken from application settings. The override checkbox swaps between that
''' default panel and an editable folder-and-name panel. The PC-DMIS button gets TUS and CRI values
''' from a second dialog, then builds the command through late-bound COM calls. OK and Cancel only
''' set the dialog result and close.
''' </summary>
Public Class frmQDAS
    ''' <summary>
    ''' Must be set by the caller before the form is shown, because Load reads it to decide whether
    ''' the PC-DMIS button stays visible.
    ''' </summary>
    Public ImportMode As Integer

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub butDFQFolder_Click(sender As Object, e As EventArgs) Handles butDFQFolder.Click
        Dim dlgResults As DialogResult = FolderBrowserDialog1.ShowDialog()

        If dlgResults = System.Windows.Forms.DialogResult.OK Then
            txtDFQFolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub frmQDAS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'multilingua
        labTitle.Text = myLang.GetV("DFQE01")
        PanelOptions.Visible = False
        PanelDefault.Visible = True
        chkOverride.Text = myLang.GetV("DFQE02")
        labNameDefault.Text = myLang.GetV("DFQE03") + " : " & AppSettings.GetSetting("DFQName")
        labFolderDefault.Text = myLang.GetV("DFQE04") + " : " & AppSettings.GetSetting("DFQPath")
        labDFQName.Text = myLang.GetV("DFQE03") + " : "
        labDFQFolder.Text = myLang.GetV("DFQE04") + " : "
        butPCDMIS.Text = myLang.GetV("DFQE06")
        OK_Button.Text = myLang.GetV("DFQE05")
        Cancel_Button.Text = myLang.GetV("G35")

        'Fai vedere tasto PCDMIS solo se siamo in guided mode (altrimenti non sappiamo quale programma)
        If ImportMode <> ImportModes.PCDFile Then butPCDMIS.Visible = False
    End Sub

    Private Sub chkOverride_CheckedChanged(sender As Object, e As EventArgs) Handles chkOverride.CheckedChanged

        ' The sender is read late-bound as the checkbox, and the two panels are always set to
        ' opposite visibility.
        PanelOptions.Visible = sender.checked
        PanelDefault.Visible = Not sender.checked

    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub butPCDMIS_Click(sender As Object, e As EventArgs) Handles butPCDMIS.Click
        Dim dfqPcdDialog As New frmDFQPCD
        Dim DRes As DialogResult

        DRes = dfqPcdDialog.ShowDialog

        ' Any result other than OK disposes the child dialog and inserts nothing.
        If DRes <> System.Windows.Forms.DialogResult.OK Then dfqPcdDialog.Dispose() : Return

        Dim Tus As String
        Dim Cri As String

        If dfqPcdDialog.chkTUS.Checked Then
            Tus = dfqPcdDialog.comboTUS.Text
        Else
            ' An unchecked TUS is written as "0", while an unchecked CRI below becomes an empty
            ' string.
            Tus = "0"
        End If

        If dfqPcdDialog.chkCRI.Checked Then
            Cri = dfqPcdDialog.txtCRI.Text
        Else
            Cri = ""
        End If
        ' Both values are copied out first, because the child's controls are not read after
        ' Dispose.
        dfqPcdDialog.Dispose()

        Dim quot As String
        quot = """"

        ' Stops before any COM object is created when no open program is found.
        If frmMain.PCDExists(True) = False Then
            MsgBox("Nessun programma aperto è stato trovato. Questa funzione richiede che PC-DMIS sia avviato con il programma in quale inserire il comando aperto!", MsgBoxStyle.Exclamation)
            Return
        End If

        Dim myPcd, myCommands, myCommand As Object

        myPcd = CreateObject("PCDLRN.Application")

        myCommands = myPcd.ActivePartProgram.Commands
        myCommand = myCommands.Add(12346, True)
        ' In the calls that follow, field 133 receives a parameter name and field 134 its quoted
        ' value, and the third argument pairs them by row from 1 to 5.
        myCommand.PutText("DFQ_EXPORT", 2, 0)
        myCommand.PutText("Main", 195, 1)
        myCommand.PutText("C:\Hexagon\FlexReport2\FlexReport2.bas", 152, 1)
        myCommand.PutText("MODE", 133, 1)
        myCommand.PutText(quot & "DFQ" & quot, 134, 1)
        If chkOverride.Checked Then
            myCommand.PutText("DIR", 133, 2)
            myCommand.PutText(quot & txtDFQFolder.Text & quot, 134, 2)
            myCommand.PutText("NAM", 133, 3)
            myCommand.PutText(quot & txtDFQName.Text & quot, 134, 3)
        Else
            myCommand.PutText("DIR", 133, 2)
            myCommand.PutText(quot & quot, 134, 2)
            myCommand.PutText("NAM", 133, 3)
            myCommand.PutText(quot & quot, 134, 3)
        End If
        myCommand.PutText("CRI", 133, 4)
        myCommand.PutText(quot & Cri & quot, 134, 4)
        myCommand.PutText("TUS", 133, 5)
        myCommand.PutText(quot & Tus & quot, 134, 5)

        ' Called only after every field is filled, so the command is redrawn with all five
        ' parameter rows.
        myCommand.ReDraw()
        myCommand.Mark()
        MsgBox("Commando creato!", MsgBoxStyle.Information)

    End Sub
End Class
