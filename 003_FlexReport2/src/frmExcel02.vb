' A dialog that collects an Excel export rule set, a destination workbook and an open-after-export
' flag, then either saves them to the application settings on OK or writes them into a PC-DMIS
' part program command. On load it fills the rule list from rule files next to the executable and
' restores the last saved choices. The PC-DMIS button is shown only in the PCD file import mode.
' It reads extra options from a second dialog and inserts a command carrying the mode,
' destination, rules, CRI and TUS values as quoted text.
Imports System.IO
Imports DimsManager
Imports SettingsManager.WriteSettings

Public Class frmExcel02
    Public ImportMode As Integer

    Private Sub frmExcel02_Load(sender As Object, e As EventArgs) Handles Me.Load
        labTitle.Text = myLang.GetV("ES00")
        Label1.Text = myLang.GetV("ESE0202")
        Label3.Text = myLang.GetV("ESE0203")
        butPCDMIS.Text = myLang.GetV("ESE0104")
        OK_Button.Text = myLang.GetV("ESE0105")
        Cancel_Button.Text = myLang.GetV("G35")
        '
        FillComboRules()
        '
        comboRules.Text = AppSettings.GetSetting("Excel02LastRules")
        comboDst.Text = AppSettings.GetSetting("Excel02LastDst")
        chkOpenFile.Checked = AppSettings.GetSetting("Excel02OpenFile")
        If ImportMode <> ImportModes.PCDFile Then
            butPCDMIS.Visible = False
        End If
    End Sub

    Private Function FillComboRules() As Boolean
        '
        '   FILL IN COMBO BOX RULES FROM XML FILES IN APP PATH
        '
        comboRules.Items.Clear()
        '
        Dim myFound As Boolean = False
        Dim sFile, myName As String
        Dim A As ObjectModel.ReadOnlyCollection(Of String)
        A = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath, FileIO.SearchOption.SearchTopLevelOnly, "*.Excel02.xml")
        For Each sFile In A
            ' Strips the suffix and the application folder to leave the bare rule name, e.g.
            ' "<appdir>\Standard.Excel02.xml" becomes "Standard".
            myName = Replace(Replace(sFile, ".Excel02.xml", ""), My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar, "")
            comboRules.Items.Add(myName)
            ' The comparison ignores case, so standard.Excel02.xml still selects the default,
            ' which is displayed as "Standard".
            If UCase(myName) = "STANDARD" Then
                myFound = True
            End If
        Next
        If myFound Then
            comboRules.Text = "Standard"
        End If
        Return myFound
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SaveFileDialog1.Filter = "File Excel|*.xls*|Tutti file|*.*"
        SaveFileDialog1.OverwritePrompt = False       'per mettersi d'accordo se sovrascrivere o no'
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Dim myFile As String = SaveFileDialog1.FileName
        ' Adds the extension unless the name already ends in .xlsx in any case, so "Report"
        ' becomes "Report.xlsx".
        If Not UCase(myFile).EndsWith(".XLSX") Then myFile &= ".xlsx"
        comboDst.Text = myFile
    End Sub

    Private Sub butPCDMIS_Click(sender As Object, e As EventArgs) Handles butPCDMIS.Click
        '
        '   Creates Command for PCDMIS through PCDLRN
        '
        Dim f As New frmDFQPCD()

        If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            f.Dispose()
            Exit Sub
        End If

        Dim TUS As String
        ' An unchecked TUS falls back to "0" and an unchecked CRI to empty text; both are read
        ' before the dialog is disposed.
        If f.chkTUS.Checked Then
            TUS = f.comboTUS.Text
        Else
            TUS = "0"
        End If

        Dim CRI As String
        If f.chkCRI.Checked Then
            CRI = f.txtCRI.Text
        Else
            CRI = ""
        End If
        f.Dispose()

        Dim PC, x2, x3 As Object
        Dim ic As String

        ic = Chr(34)

        ' Stops with a message before any COM object is created when PC-DMIS is not available.
        If Not frmMain.PCDExists(True) Then
            MsgBox(myLang.GetV("MSG04"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Late-bound COM access that appends a new command to the active part program.
        PC = CreateObject("PCDLRN.Application")
        x2 = PC.ActivePartProgram.Commands
        x3 = x2.Add(12346, True)

        'parte fissa
        x3.PutText("XLS_EXPORT", 2, 0)
        x3.PutText("Main", 195, 1)
        x3.PutText("C:\Hexagon\FlexReport2\FlexReport2.bas", 152, 1)

        ' Each parameter is written as a pair, with its name in field 133 and its quoted value in
        ' field 134, sharing the index given as the last argument.
        x3.PutText("MODE", 133, 1)
        x3.PutText(ic & "XLS02" & ic, 134, 1)
        x3.PutText("DST", 133, 2)
        x3.PutText(ic & comboDst.Text & ic, 134, 2)
        x3.PutText("RUL", 133, 3)
        x3.PutText(ic & comboRules.Text & ic, 134, 3)
        x3.PutText("CRI", 133, 4)
        x3.PutText(ic & CRI & ic, 134, 4)
        x3.PutText("TUS", 133, 5)
        x3.PutText(ic & TUS & ic, 134, 5)
        '
        x3.ReDraw()
        x3.Mark()

        MsgBox(myLang.GetV("G36"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        ' Returns Yes rather than OK, so the caller can tell that a command was inserted; the
        ' settings are not saved on this path.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        '   Save in user.config
        AppSettings.SaveSetting("Excel02LastRules", comboRules.Text)
        AppSettings.SaveSetting("Excel02LastDst", comboDst.Text)
        ' Stored as a Boolean so that the load step can assign it straight back to the check box.
        AppSettings.SaveSetting("Excel02OpenFile", chkOpenFile.Checked, GetType(Boolean))
        AppSettings.SaveSettings()
        '
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Cancel closes the dialog without saving any settings.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
