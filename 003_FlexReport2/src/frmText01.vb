''' <summary>
''' Dialog that picks a rules set (the *.Text01.xml files in the application folder), a destination
''' text file and an open-file option. Load fills the rule list, then restores the last three
''' choices from AppSettings; OK saves and persists them before closing with OK, and Cancel closes
''' without saving.
''' </summary>
Public Class frmText01
    Public ImportMode As Integer

    Private Sub frmText01_Load(sender As Object, e As EventArgs) Handles Me.Load
        labTitle.Text = myLang.GetV("ES00")
        Label1.Text = myLang.GetV("ESE0202")
        Label3.Text = myLang.GetV("ESE0203")
        OK_Button.Text = myLang.GetV("ESE0105")
        Cancel_Button.Text = myLang.GetV("G35")
        '
        FillComboRules()
        '
        comboRules.Text = AppSettings.GetSetting("Text01LastRules")
        comboDst.Text = AppSettings.GetSetting("Text01LastDst")
        chkOpenFile.Checked = AppSettings.GetSetting("Text01OpenFile")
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
        A = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath, FileIO.SearchOption.SearchTopLevelOnly, "*.Text01.xml")
        For Each sFile In A
            ' Strips the suffix and the folder prefix: <app folder>\Standard.Text01.xml gives
            ' Standard.
            myName = Replace(Replace(sFile, ".Text01.xml", ""), My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar, "")
            comboRules.Items.Add(myName)
            ' The match ignores case.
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
        SaveFileDialog1.Filter = "Text file *.txt|*.txt"
        ' An existing file can be chosen without a prompt; the dialog only returns the path.
        SaveFileDialog1.OverwritePrompt = False
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        comboDst.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        AppSettings.SaveSetting("Text01LastRules", comboRules.Text)
        AppSettings.SaveSetting("Text01LastDst", comboDst.Text)
        ' SaveSettings then persists all three values.
        AppSettings.SaveSetting("Text01OpenFile", chkOpenFile.Checked, GetType(Boolean))
        AppSettings.SaveSettings()
        '
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
