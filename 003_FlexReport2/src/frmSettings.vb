''' <summary>
''' Preferences: the general settings (usrGeneral), the settings control of the import mode
''' (ImportMode) and the one of the export mode (ExportMode); each control saves its own settings.
''' </summary>
Public Class frmSettings
    Public ImportMode As Integer
    Public ExportMode As Integer

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = myLang.GetV("MAIN05")
        TabPage1.Text = myLang.GetV("GS00")
        TabPage2.Text = myLang.GetV("MAIN01")
        TabPage3.Text = myLang.GetV("MAIN02")
        TabPage1.Controls.Add(New usrGeneral)
        Dim usrImport As UserControl = Nothing
        ' PC-DMIS: the control that inserts the command of the export mode (Text or Q-DAS) in the
        ' part program.
        Select Case ImportMode
            Case ImportModes.PCDFile : usrImport = If(ExportMode = ExportModes.TXT01, New usrI_PCDText01, New usrI_PCDQDAS)
            Case ImportModes.PCDFileGear : usrImport = New usrI_PCDGear
            Case ImportModes.Calypso : usrImport = New usrI_Calypso
            Case ImportModes.DFQInspPlan : usrImport = New usrI_DFQInspectionPlan
            Case ImportModes.QDS : usrImport = New usrI_QDS
            Case ImportModes.XML01 : usrImport = New usrI_XML01
            Case ImportModes.FLR : usrImport = New usrI_FLR
            Case ImportModes.CNCSiemens : usrImport = New usrI_CNCSiemens
            Case ImportModes.Klingelnberg : usrImport = New usrI_Klinglenberg
        End Select
        If usrImport IsNot Nothing Then TabPage2.Controls.Add(usrImport) Else TabControl1.TabPages.Remove(TabPage2)
        Dim usrExport As UserControl = Nothing
        Select Case ExportMode
            Case ExportModes.QDAS : usrExport = New usrE_QDAS
            Case ExportModes.Excel01 : usrExport = New usrE_Excel01
            Case ExportModes.Excel02 : usrExport = New usrE_Excel02
            Case ExportModes.TXT01 : usrExport = New usrE_Text01
            Case ExportModes.IOFM_QDS : usrExport = New usrE_IOFM_QDS
            Case ExportModes.SQL : usrExport = New usrE_FlexSQL
            Case ExportModes.FLR : usrExport = New usrE_FLR
            Case ExportModes.WebAPI : usrExport = New usrE_WebAPI
        End Select
        If usrExport IsNot Nothing Then TabPage3.Controls.Add(usrExport) Else TabControl1.TabPages.Remove(TabPage3)
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
