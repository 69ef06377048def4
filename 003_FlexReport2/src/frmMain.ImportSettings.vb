' Drives the main window's import and export actions. The chosen import mode picks a loader, and
' most modes then run the same chain on the shared myDims object: clear or keep its inspections,
' load a file, compute deviations, limits and out-of-tolerance flags, build the text graph, and
' optionally rename axes from a dictionary. They then refresh the status bar, the DataSetView
' table and the view. Export starts from a button that dispatches on the export list's index,
' after refusing to run on an empty inspection collection. The import and export lists'
' SelectedIndex values are used directly as ImportModes and ExportModes values, and are saved to
' application settings when the window closes.
Imports System.ComponentModel
Imports DimsManager
Partial Public Class frmMain
    Inherits Form
    ''' <summary>
    ''' importMode is compared with ImportModes values, and a value matching no Case does nothing at
    ''' all.
    ''' </summary>
    Public Sub ImportData(ByVal importMode As Integer)
        ' Folder stays empty, and its only use is as an argument to the text loader in the first
        ' mode.
        Dim Folder As String = ""
        Select Case importMode
            Case ImportModes.PCDFile
                ' When PCDExists(True) is False, a warning is shown and nothing is imported; the
                ' batch mode below makes the same check but passes False.
                If PCDExists(True) = False Then
                    MsgBox(myLang.GetV("MSG04"), MsgBoxStyle.Exclamation)
                Else
                    ' UpdateStatusBar replaces this status text later in the branch, so it is
                    ' visible only while the import runs.
                    stLab1.Text = myLang.GetV("STA05")

                    ' The wait cursor and the owned wait form are both undone at the end of this
                    ' branch, after RefreshView.
                    Me.Cursor = Cursors.WaitCursor
                    Dim myWait As New frmWait
                    myWait.Show(Me)

                    ' The collection is emptied first, so this mode replaces whatever was loaded
                    ' before.
                    myDims.Inspections.Clear()
                    ' This mode loads in two stages: the first loader is handed a fixed text file
                    ' path and the second reads that same file back. The two calls must therefore
                    ' stay in this order and keep pointing at the same file.
                    myDims.LoadInspectionFromPCD("1", AppSettings.GetSetting("PCDMakeInvisibleOnImport"), AppSettings.GetSetting("PCDDatumTypePattern"), "C:\appvendor\flexreport2\flexreport2.txt", AppSettings.GetSetting("PCDSplitTPAndSize"))
                    myDims.LoadInspectionFromTXT("c:\AppVendor\FlexReport2\flexreport2.txt", "1", AppSettings.GetSetting("DFQDecimalsOverride"), Folder, 0)
                    ' Deviation, limit and out-of-tolerance calculation, then the text graph, run
                    ' in this same order in every loading branch below, and the graph receives the
                    ' ViewDecimals setting.
                    myDims.CalcDev()
                    myDims.CalcSL()
                    myDims.CalcOOT()
                    myDims.ASCIIGraph(, AppSettings.GetSetting("ViewDecimals"))
                    ' Axis renaming is opt-in through UseAxesDictionary and reads AxesDict.xml
                    ' from the application folder.
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    ' Only this mode saves the loaded inspections, to Inspections.xml in the
                    ' application folder.
                    Call SaveInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                    ' Called without an argument, UpdateStatusBar reports on inspection 0.
                    Call UpdateStatusBar()
                    ' The grid's dataset is rebuilt from myDims only after every calculation step
                    ' and the optional renaming; RefreshView(True) then redraws.
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)

                    myWait.Close()
                    myWait.Dispose()
                    Me.Cursor = Cursors.Default
                End If

            ' Unlike the previous mode, this one skips the existence check and the wait form, and
            ' reads its gear-specific options from settings.
            Case ImportModes.PCDFileGear
                myDims.Inspections.Clear()
                myDims.LoadInspectionFromPCDgear("1", AppSettings.GetSetting("PCDGearProfileHelix"), AppSettings.GetSetting("PCDGearAdjacentPitchRunout"), AppSettings.GetSetting("PCDGearIndividualPitchRunout"), AppSettings.GetSetting("PCDGearDivider"), AppSettings.GetSetting("PCDGearTFImport"), AppSettings.GetSetting("PCDGearTF"))
                myDims.CalcDev()
                myDims.CalcSL()
                myDims.CalcOOT()
                myDims.ASCIIGraph(, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                Call UpdateStatusBar()
                myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                Call RefreshView(True)

            Case ImportModes.Calypso
                Dim myI_Calypso As New frmI_Calypso
                ' Dialog-based modes share one pattern: only an OK result imports anything, and
                ' the file name is taken from the dialog's comboFN text.
                If myI_Calypso.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myI_Calypso.comboFN.Text
                    myDims.Inspections.Clear()
                    ' If the loader returns False, the sub exits with the collection already
                    ' cleared and without updating the status bar, dataset or view.
                    If myDims.LoadCalypso("1", Filename, "", AppSettings.GetSetting("CalypsoHdrColumns"), AppSettings.GetSetting("CalypsoHdrTFNames"), AppSettings.GetSetting("CalypsoHdrKFields"), AppSettings.GetSetting("CalypsoChrColumns"), AppSettings.GetSetting("CalypsoChrTFNames"), AppSettings.GetSetting("CalypsoChrKFields")) = False Then Exit Sub
                    myDims.CalcDev()
                    myDims.CalcSL()
                    myDims.CalcOOT()
                    myDims.ASCIIGraph(, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

            Case ImportModes.DFQInspPlan
                ' Shown modeless with Show(Me), so this call returns at once and nothing here
                ' clears, loads or refreshes.
                frmDFQInspectionPlan.Show(Me)

            Case ImportModes.Metrolog
                Dim myI_Metrolog As New frmI_Metrolog
                If myI_Metrolog.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myI_Metrolog.comboFN.Text
                    myDims.Inspections.Clear()
                    ' The same early exit on a False return applies here, after the collection has
                    ' been cleared.
                    If myDims.LoadMetrolog("1", Filename, "", AppSettings.GetSetting("MetrologHdrLines"), AppSettings.GetSetting("MetrologHdrTFNames"), AppSettings.GetSetting("MetrologHdrKFields"), AppSettings.GetSetting("MetrologChrColumns"), AppSettings.GetSetting("MetrologChrTFNames"), AppSettings.GetSetting("MetrologChrKFields"), AppSettings.GetSetting("MetrologHdrDateTime"), AppSettings.GetSetting("MetrologChrStartLine")) = False Then Exit Sub
                    myDims.CalcDev()
                    myDims.CalcSL()
                    myDims.CalcOOT()
                    myDims.ASCIIGraph(, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

            Case ImportModes.QDS
                Dim myI_QDS As New frmI_QDS
                If myI_QDS.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myI_QDS.comboFN.Text
                    myDims.Inspections.Clear()
                    If myDims.LoadQDS("1", Filename, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields")) = False Then Exit Sub
                    myDims.CalcDev()
                    myDims.CalcSL()
                    myDims.CalcOOT()
                    myDims.ASCIIGraph(, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

            Case ImportModes.XML01
                Dim myI_XML01 As New frmI_XML01
                If myI_XML01.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myI_XML01.comboFN.Text
                    myDims.Inspections.Clear()
                    ' No return value is checked here, so the calculation chain always runs after
                    ' this loader.
                    myDims.LoadXML01("1", Filename)
                    myDims.CalcDev()
                    myDims.CalcSL()
                    myDims.CalcOOT()
                    myDims.ASCIIGraph(, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

            Case ImportModes.OGP
                Dim myI_OGPTXT As New frmI_OGPTXT
                If myI_OGPTXT.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myI_OGPTXT.comboFN.Text
                    myDims.Inspections.Clear()
                    myDims.LoadOGPTXT("1", Filename)
                    ' From this mode on, each calculation step and the graph receive -1 as their
                    ' first argument instead of the default used by the earlier modes.
                    myDims.CalcDev(-1)
                    myDims.CalcSL(-1)
                    myDims.CalcOOT(-1)
                    myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                    ' ApplyDictionary keeps its default first argument here, while the modes with
                    ' a keep option pass -1 to it as well.
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

            Case ImportModes.FLR
                Dim myFLR As New frmI_FLR
                If myFLR.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myFLR.comboFN.Text
                    ' When chkKeep is checked, the collection is not cleared, so the newly loaded
                    ' inspections join those already present.
                    If myFLR.chkKeep.Checked = False Then myDims.Inspections.Clear()
                    myDims.LoadFLR("1", Filename, AppSettings.GetSetting("FLRTFLegend"), AppSettings.GetSetting("FLRTFLegendQDAS"))
                    myDims.CalcDev(-1)
                    myDims.CalcSL(-1)
                    myDims.CalcOOT(-1)
                    myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(-1, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If


            Case ImportModes.CNCSiemens
                Dim myI_CNCSiemens As New frmI_CNCSiemens
                If myI_CNCSiemens.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myI_CNCSiemens.comboFN.Text
                    myDims.Inspections.Clear()
                    myDims.LoadCNCSiemens("1", Filename)
                    myDims.CalcDev(-1)
                    myDims.CalcSL(-1)
                    myDims.CalcOOT(-1)
                    myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

            Case ImportModes.PCDBatch
                ' The existence check here passes False, and a failed check exits before the batch
                ' dialog is opened.
                If PCDExists(False) = False Then
                    MsgBox(myLang.GetV("MSG04"), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Dim myI_PCDBatch As New frmI_PCDBatch()
                ' The batch dialog's result is ignored, so the view is refreshed whatever the user
                ' chose, with no status bar update in this branch.
                myI_PCDBatch.ShowDialog(Me)
                Call RefreshView(True)

            Case ImportModes.Klingelnberg
                Dim myKlingelnberg As New frmI_Klingelnberg
                If myKlingelnberg.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myKlingelnberg.comboFN.Text
                    If myKlingelnberg.chkKeep.Checked = False Then myDims.Inspections.Clear()
                    myDims.LoadKlingelnberg("1", Filename, AppSettings.GetSetting("KlingelnbergLegend"), AppSettings.GetSetting("KlingelnbergLegendQDAS"), "C:\AppVendor\Flexreport2\Klingelnberg_ref.txt")
                    myDims.CalcDev(-1)
                    myDims.CalcSL(-1)
                    myDims.CalcOOT(-1)
                    myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(-1, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

            Case ImportModes.MEA
                Dim myMEA As New frmI_MEA
                If myMEA.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myMEA.comboFN.Text
                    If myMEA.chkKeep.Checked = False Then myDims.Inspections.Clear()
                    myDims.LoadMEA("1", Filename, AppSettings.GetSetting("MEALegend"), AppSettings.GetSetting("MEALegendQDAS"))
                    myDims.CalcDev(-1)
                    myDims.CalcSL(-1)
                    myDims.CalcOOT(-1)
                    myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(-1, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

            Case ImportModes.CSVRGH
                Dim myCSVRGH As New frmI_CSVRGH
                If myCSVRGH.ShowDialog(Me) = DialogResult.OK Then
                    Dim Filename As String = myCSVRGH.comboFN.Text
                    If myCSVRGH.chkKeep.Checked = False Then myDims.Inspections.Clear()
                    ' The loader receives the lot, part number and operator typed in the dialog.
                    myDims.LoadCSVRGH("1", Filename, myCSVRGH.txtLot.Text, myCSVRGH.txtPartNumber.Text, myCSVRGH.txtOperator.Text)
                    ' After loading, the same three fields are written as key=value entries to a
                    ' fixed text file, which OpenMode.Output overwrites on every import.
                    Dim FileNr As Long = FreeFile()
                    Try
                        FileOpen(FileNr, "C:\AppVendor\FlexReport2\CSV_TaylorHobson.txt", OpenMode.Output)
                        Write(FileNr, "Lot=" + myCSVRGH.txtLot.Text + vbCrLf)
                        Write(FileNr, "PartNumber=" + myCSVRGH.txtPartNumber.Text + vbCrLf)
                        Write(FileNr, "Operator=" + myCSVRGH.txtOperator.Text + vbCrLf)
                        FileClose(FileNr)
                    Catch ex As Exception
                        ' Any error while writing closes the file handle and is swallowed, so the
                        ' import still proceeds to the calculations.
                        FileClose(FileNr)
                    End Try

                    myDims.CalcDev(-1)
                    myDims.CalcSL(-1)
                    myDims.CalcOOT(-1)
                    myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(-1, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    Call UpdateStatusBar()
                    myDims.ToDataSet(, DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                    Call RefreshView(True)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Opens the settings dialog modally, preset to the given import and export modes.
    ''' </summary>
    Public Sub ShowSettings(ByVal importMode As Integer, ByVal exportMode As Integer)
        Dim mySettings As New frmSettings
        mySettings.ImportMode = importMode
        mySettings.ExportMode = exportMode
        mySettings.ShowDialog()
    End Sub
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Both selected indices are stored before SaveSettings persists them, and -1 is stored
        ' when a list has no selection.
        AppSettings.SaveSetting("LastModuleExport", lstModulesExport.SelectedIndex, GetType(Integer))
        AppSettings.SaveSetting("LastModuleImport", lstModulesImport.SelectedIndex, GetType(Integer))
        AppSettings.SaveSettings()
    End Sub
    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click
        ' Passes the list indices straight through as modes, which relies on each list's item
        ' order matching its mode enumeration.
        Call ShowSettings(lstModulesImport.SelectedIndex, lstModulesExport.SelectedIndex)
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reports the inspection count, plus the dimension count and timestamp of the inspection at
    ''' InspIndex; InspIndex must be a valid position whenever the collection is not empty.
    ''' </summary>
    Public Sub UpdateStatusBar(Optional ByVal InspIndex As Integer = 0)
        'Format dans la status bar : Nombre d'inspection(s) | Nombre de dim(s) | date et heure
        stLab1.Text = myLang.GetV("STA04")

        ' With an empty collection only the STA03 text is shown and InspIndex is never used.
        If myDims.Inspections.Count < 1 Then
            stLab2.Text = myLang.GetV("STA03") 'No Inspections
        Else
            ' For example, with 3 inspections where item 0 has 12 dimensions, the label reads
            ' "Inspections : 3", the STA01 text followed by ": 12", a bar, then the STA02 text and
            ' item 0's timestamp.
            stLab2.Text = "Inspections : " & myDims.Inspections.Count & " " & myLang.GetV("STA01") & " : " & myDims.Inspections.Item(InspIndex).Dimensions.Count & " | " & myLang.GetV("STA02") & " : " & myDims.Inspections.Item(InspIndex).GetTimeStamp
        End If
    End Sub
    Private Sub butExportRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExportRun.Click
        ' An empty collection stops the export with a warning whose two message parts are
        ' separated by a blank line made of two CR LF pairs.
        If myDims.Inspections.Count = 0 Then
            MsgBox(myLang.GetV("MSG01") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & myLang.GetV("MSG02"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' An index matching no ExportModes value, including -1 when nothing is selected, exports
        ' nothing.
        Select Case lstModulesExport.SelectedIndex
            Case ExportModes.QDAS
                ExportDFQ()
            Case ExportModes.Excel01 ' "Export to Excel"
                ExportExcel01()
            Case ExportModes.Excel02 ' "Export to Excel 2"
                ExportExcel02()
            Case ExportModes.TXT01 ' "Export in Text Format"
                ExportText01()
            Case ExportModes.IOFM_QDS ' "Export in IOFM-QDS (Quality Data Sheet)"
                ExportIOFM_QDS()
            Case ExportModes.SQL ' "Export in SQL database"
                ExportSQL()
            Case ExportModes.FLR ' "Export to Flexreport"
                ExportFLR()
            Case ExportModes.WebAPI
                ExportWebAPI()
        End Select
    End Sub
    ''' <summary>
    ''' Opens the export dialog, telling it the current import mode, and on OK writes one file per
    ''' enabled inspection; Cancel or any other result exports nothing.
    ''' </summary>
    Public Sub ExportDFQ()
        Dim myQDAS As New frmQDAS
        myQDAS.ImportMode = lstModulesImport.SelectedIndex
        Dim Result As DialogResult = myQDAS.ShowDialog()
        If Result = DialogResult.Cancel Then
            'Do nothing
        ElseIf Result = DialogResult.OK Then
            ' With chkOverride checked, the folder and name typed in the dialog replace the
            ' DFQPath and DFQName settings used in the Else branch.
            If myQDAS.chkOverride.Checked = True Then

                ' A missing folder is created first, and if that fails the error is shown and no
                ' file is written.
                If Not My.Computer.FileSystem.DirectoryExists(myQDAS.txtDFQFolder.Text) Then
                    Try
                        My.Computer.FileSystem.CreateDirectory(myQDAS.txtDFQFolder.Text)
                    Catch ex As Exception
                        MsgBox("Error creating folder : " & myQDAS.txtDFQFolder.Text & vbNewLine & ex.Message, MsgBoxStyle.Critical)
                        Exit Sub
                    End Try
                End If

                ' Compteur advances for every inspection, enabled or not, so the index passed to
                ' CreateDFQ always equals the inspection's position; with items enabled, disabled,
                ' enabled it passes 0 and then 2.
                Dim Compteur As Integer = 0
                For Each myInsp As clsInspection In myDims.Inspections
                    If myInsp.Enabled = True Then
                        myDims.CreateDFQ(Compteur, myQDAS.txtDFQFolder.Text, myQDAS.txtDFQName.Text, AppSettings.GetSetting("DFQDecimalsOverride"), AppSettings.GetSetting("DFQCustomization"), AppSettings.GetSetting("DFQDateFormatSuffix"))
                        ' The 5 ms pause follows only the inspections that were actually written.
                        System.Threading.Thread.Sleep(5)
                    End If
                    Compteur = Compteur + 1
                Next
            Else
                Dim Compteur As Integer = 0
                For Each myInsp As clsInspection In myDims.Inspections
                    If myInsp.Enabled = True Then
                        ' In this branch the folder is neither checked nor created, and the stored
                        ' DFQPath setting is used as is.
                        myDims.CreateDFQ(Compteur, AppSettings.GetSetting("DFQPath"), AppSettings.GetSetting("DFQName"), AppSettings.GetSetting("DFQDecimalsOverride"), AppSettings.GetSetting("DFQCustomization"), AppSettings.GetSetting("DFQDateFormatSuffix"))
                        System.Threading.Thread.Sleep(5)
                    End If
                    Compteur = Compteur + 1
                Next
            End If
        End If
    End Sub
End Class
