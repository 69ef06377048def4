' A settings page that copies stored application settings into its controls on load, writes them
' back and persists them on save, and can reset every setting to its default. StrLang sets
' captions in the current language and also refills the PCD combo boxes and their selections from
' the stored settings, so it runs at load, after save and after restore. The axes dictionary
' control is loaded from and saved to AxesDict.xml in the application folder, and it is visible
' only while its checkbox is ticked.
Imports System.Windows.Forms
Imports DimsManager
Imports SettingsManager

Public Class usrGeneral


    Private Sub usrGeneral_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' StrLang runs first because it also fills the PCD combos; each stored index for them must
        ' be 0 or 1, since a SelectedIndex beyond the item count throws.
        StrLang()

        comboViewDecimals.Items.Add("3")
        comboViewDecimals.Items.Add("4")

        chkLoadLastDimensions.Checked = AppSettings.GetSetting("LoadLastDimensions")
        ' Text is set directly, so a stored value other than 3 or 4 is still shown.
        comboViewDecimals.Text = AppSettings.GetSetting("ViewDecimals")
        chkPCDMakeInvisbleOnImport.Checked = AppSettings.GetSetting("PCDMakeInvisibleOnImport")
        chkUseAxesDict.Checked = AppSettings.GetSetting("UseAxesDictionary")
        txtKeyTF.Text = AppSettings.GetSetting("FLRKeyTF")
        comboAnglesVisualization.Items.Clear()
        comboAnglesVisualization.Items.Add("DD.DDD")
        comboAnglesVisualization.Items.Add("DD.MM.SS")
        comboAnglesVisualization.Items.Add("DD°MM′SS″")
        ' The stored index follows the order added: 0 is DD.DDD, 1 is DD.MM.SS, 2 is DD°MM′SS″.
        comboAnglesVisualization.SelectedIndex = AppSettings.GetSetting("AnglesVisualization")
        ' Empty names are skipped, so CurrentLang indexes this filtered list rather than the raw
        ' language list.
        For Each s As String In myLang.CountLanguages
            If s <> "" Then
                comboLang.Items.Add(s)
            End If
        Next
        comboLang.SelectedIndex = AppSettings.GetSetting("CurrentLang")

        Dict1.Label = "Axes Dictionary"
        Dim err As String = ""
        ' A nonzero result means the load failed, with the reason in err; the page still finishes
        ' loading.
        If Dict1.LoadDict(My.Application.Info.DirectoryPath & "\AxesDict.xml", True, "Original", "New", err) <> 0 Then
            MsgBox(err, vbExclamation)
        End If
        Dict1.Visible = chkUseAxesDict.Checked

    End Sub

    Private Sub StrLang()
        labTitle.Text = myLang.GetV("GS00")
        labLang.Text = myLang.GetV("GS01")
        chkLoadLastDimensions.Text = myLang.GetV("GS02")
        labViewDecimals.Text = myLang.GetV("GS03")
        butSave.Text = myLang.GetV("G04")
        ' The caption and the page title are joined with no separator.
        butSave.ToolTipText = myLang.GetV("G04") & myLang.GetV("GS00")
        butRestore.Text = myLang.GetV("GS06")
        butRestore.ToolTipText = myLang.GetV("GS06") & myLang.GetV("GS00")
        chkPCDMakeInvisbleOnImport.Text = myLang.GetV("GS05")
        labDatumPatternPCD.Text = myLang.GetV("PCDPT1")
        comboDatumPatternPCD.Items.Clear()
        comboDatumPatternPCD.Items.Add(myLang.GetV("PCDPT2"))
        comboDatumPatternPCD.Items.Add(myLang.GetV("PCDPT3"))
        comboDatumPatternPCD.SelectedIndex = AppSettings.GetSetting("PCDDatumTypePattern")

        comboPCDSPlitTPAndSize.Items.Clear()
        comboPCDSPlitTPAndSize.Items.Add("No")
        comboPCDSPlitTPAndSize.Items.Add("Yes")
        comboPCDSPlitTPAndSize.SelectedIndex = AppSettings.GetSetting("PCDSplitTPAndSize")

        labKeyTF.Text = myLang.GetV("KEYTF")

        labAnglesVisualization.Text = myLang.GetV("G39")


    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        AppSettings.SaveSetting("LoadLastDimensions", chkLoadLastDimensions.Checked, GetType(Boolean))
        AppSettings.SaveSetting("ViewDecimals", comboViewDecimals.Text, GetType(Integer))
        AppSettings.SaveSetting("CurrentLang", comboLang.SelectedIndex, GetType(Integer))
        AppSettings.SaveSetting("PCDMakeInvisibleOnImport", chkPCDMakeInvisbleOnImport.Checked, GetType(Boolean))
        AppSettings.SaveSetting("UseAxesDictionary", chkUseAxesDict.Checked, GetType(Boolean))
        AppSettings.SaveSetting("PCDDatumTypePattern", comboDatumPatternPCD.SelectedIndex, GetType(Integer))
        AppSettings.SaveSetting("PCDSplitTPAndSize", comboPCDSPlitTPAndSize.SelectedIndex, GetType(Integer))
        AppSettings.SaveSetting("FLRKeyTF", txtKeyTF.Text)
        AppSettings.SaveSetting("AnglesVisualization", comboAnglesVisualization.SelectedIndex)

        ' The dictionary is written on every save, whether or not it is in use.
        Dim err As String = ""
        If Dict1.SaveDict(My.Application.Info.DirectoryPath & "\AxesDict.xml", err) <> 0 Then
            MsgBox(err, vbExclamation)
        End If

        ' The saved index is zero-based while SetLanguage receives one more; the second listed
        ' language, index 1, becomes SetLanguage(2).
        myLang.SetLanguage(CInt(AppSettings.GetSetting("CurrentLang")) + 1)
        ' StrLang refreshes the captions and re-selects the PCD combos from the values just saved,
        ' so those choices survive the refresh.
        StrLang()
        ' Persisting comes last, after every value is updated in memory.
        AppSettings.SaveSettings()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles butRestore.Click
        If MsgBox("Do you really want to restore ALL settings to the original?", vbYesNo) = vbYes Then
            ' Defaults are persisted at once, and then the controls are reloaded from them;
            ' StrLang restores the PCD combos.
            ResetSettings(AppSettings)
            AppSettings.SaveSettings()
            chkLoadLastDimensions.Checked = AppSettings.GetSetting("LoadLastDimensions")
            comboViewDecimals.Text = AppSettings.GetSetting("ViewDecimals")
            chkPCDMakeInvisbleOnImport.Checked = AppSettings.GetSetting("PCDMakeInvisibleOnImport")
            chkUseAxesDict.Checked = AppSettings.GetSetting("UseAxesDictionary")
            txtKeyTF.Text = AppSettings.GetSetting("FLRKeyTF")
            comboAnglesVisualization.SelectedIndex = AppSettings.GetSetting("AnglesVisualization")
            comboLang.SelectedIndex = AppSettings.GetSetting("CurrentLang")
            StrLang()
        End If
    End Sub

    Private Sub chkUseAxesDict_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseAxesDict.CheckedChanged
        ' Keeps the dictionary shown only while its checkbox is ticked.
        Dict1.Visible = chkUseAxesDict.Checked
    End Sub
End Class
