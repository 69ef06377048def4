' Shows and edits the settings for DFQ file export. On load it fills the controls from AppSettings
' and the language texts, and Save writes every value back. Any edit to the path, name or suffix
' rebuilds the label that previews the full output file name, so the values set on load also
' produce a first preview.
Imports DimsManager

Public Class usrE_QDAS


    Private Sub usrQDAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Carica i parametri salvati
        comboDFQDecimals.Items.Add("3")
        comboDFQDecimals.Items.Add("4")
        comboDFQDecimals.Text = AppSettings.GetSetting("DFQDecimalsOverride")

        txtDFQName.Text = AppSettings.GetSetting("DFQName")

        txtDFQPath.Text = AppSettings.GetSetting("DFQPath")

        txtDFQDataFormatSuffix.Text = AppSettings.GetSetting("DFQDateFormatSuffix")

        'carica lingua
        labTitle.Text = myLang.GetV("ESQD00A")

        labDFQPath.Text = myLang.GetV("ESQD02")
        labDFQName.Text = myLang.GetV("ESQD03")
        labDFQDecimals.Text = myLang.GetV("ESQD04")
        labDFQDataFormatSuffix.Text = myLang.GetV("ESQD08")
        labFNamePreview.Text = myLang.GetV("ESQD09")

        butSave.Text = myLang.GetV("G04")
        butSave.ToolTipText = myLang.GetV("G04") + " " + myLang.GetV("ESQD00A")


        labCustomization.Text = myLang.GetV("ESQD05")
        comboCustomization.Items.Add(myLang.GetV("ESQD06"))
        comboCustomization.Items.Add(myLang.GetV("ESQD07"))
        comboCustomization.Items.Add(myLang.GetV("ESQD10"))
        comboCustomization.Items.Add(myLang.GetV("ESQD11"))
        comboCustomization.Items.Add(myLang.GetV("ESQD12"))
        comboCustomization.SelectedIndex = CInt(AppSettings.GetSetting("DFQCustomization"))


        txtDFQDataFormatSuffix.Items.Clear()
        txtDFQDataFormatSuffix.Items.Add("_yyyy_MM_dd_HHmmss_fff")

    End Sub


    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click

        AppSettings.SaveSetting("DFQDecimalsOverride", comboDFQDecimals.Text)
        AppSettings.SaveSetting("DFQName", txtDFQName.Text)
        AppSettings.SaveSetting("DFQPath", txtDFQPath.Text)
        ' This is saved as an Integer so that the CInt on load reads back the same index.
        AppSettings.SaveSetting("DFQCustomization", comboCustomization.SelectedIndex, GetType(Integer))
        AppSettings.SaveSetting("DFQDateFormatSuffix", txtDFQDataFormatSuffix.Text)

        AppSettings.SaveSettings()


    End Sub

    Private Sub butDFQName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDFQName.Click


        ' The dialog opens on the saved path, not the one being edited, and Cancel leaves the text
        ' box unchanged.
        FolderBrowserDialog1.SelectedPath = AppSettings.GetSetting("DFQPath")
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        txtDFQPath.Text = FolderBrowserDialog1.SelectedPath

    End Sub

    Private Sub txtDFQDataFormatSuffix_TextChanged(sender As Object, e As EventArgs) Handles txtDFQDataFormatSuffix.TextChanged
        PreviewFN()
    End Sub

    Private Sub txtDFQName_TextChanged(sender As Object, e As EventArgs) Handles txtDFQName.TextChanged
        PreviewFN()
    End Sub

    Private Sub txtDFQPath_TextChanged(sender As Object, e As EventArgs) Handles txtDFQPath.TextChanged
        PreviewFN()
    End Sub


    Private Sub PreviewFN()
        Dim filePath As String = txtDFQPath.Text
        Dim fileName As String = txtDFQName.Text
        Dim suffix As String = txtDFQDataFormatSuffix.Text

        ' An empty path becomes "\".
        If Not filePath.EndsWith("\") Then filePath = filePath + "\"

        ' The check ignores case: "data" becomes "data.DFQ", and "data.dfq" is kept as it is.
        If Not fileName.ToUpper.EndsWith(".DFQ") Then fileName = fileName + ".DFQ"


        'Compone suffisso
        Dim strSuffix As String = ""
        If suffix <> "" Then
            Try
                ' The suffix is a date pattern applied to the current time, and a pattern that
                ' fails to format gives no suffix.
                strSuffix = Format(Now, suffix)
            Catch ex As Exception
                strSuffix = ""
            End Try
        End If

        fileName = fileName.Substring(0, Len(fileName) - 4) + strSuffix + ".dfq"


        'scrive preview nome file
        labFNPreview.Text = filePath + fileName
    End Sub
End Class
