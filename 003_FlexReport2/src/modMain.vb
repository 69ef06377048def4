Imports DimsManager
Imports System.Globalization
Imports SettingsManager
Imports System.Management

''' <summary>
''' Command-line and interactive front end. It converts measurement results from several input
''' formats (a fixed text file, PCD sources and various per-file converters) into DFQ, FLR,
''' spreadsheet, text, SQL or web API output, or shows them in the main form. Main first loads or
''' rebuilds the settings and tops up missing defaults, updates a persisted run counter for the
''' license check, and loads the language table. It then either opens frmMain interactively or
''' parses switches into one module key and runs the matching branch. Every loading branch fills the
''' shared myDims collection, then runs CalcDev, CalcSL, CalcOOT and ASCIIGraph in that fixed order,
''' optionally applies AxesDict.xml, and finally exports or shows the form. The module-level myDims,
''' AppSettings, SQLHelper and myLang are the state all branches share, so settings must be loaded
''' before anything else reads them.
''' </summary>
Module modMain
    Public Const myVersion As String = "2.44"
    ''' <summary>
    ''' Single inspection collection shared by every branch of main. Loaders fill it, the Calc,
    ''' ASCIIGraph and export calls work on it, and in macro mode the main form's dataset is filled
    ''' from it. Clearing it before a new load is what keeps inspections from an earlier load out of
    ''' the next export.
    ''' </summary>
    Public WithEvents myDims As New clsInspections
    ''' <summary>
    ''' Language table. Main points LangFile at Lang.csv and calls SetLanguage, so the GetV lookups
    ''' used for the MSG03 and MSG04 prompts depend on that startup step having run.
    ''' </summary>
    Public myLang As New DLang
    ''' <summary>
    ''' SQL sender shared by the command-line and macro SQL exports. Each of those paths sets
    ''' ConnString and clears DS itself before filling it.
    ''' </summary>
    Public SQLHelper As New SQLInterfacS
    ''' <summary>
    ''' Application settings read everywhere in this module. Callers convert values with CInt, CLng,
    ''' CStr or implicit Boolean conversion, so every GetSetting call depends on main having loaded
    ''' or reset them first.
    ''' </summary>
    Public AppSettings As New clsSettingsManager

    ''' <summary>
    ''' Runs the whole program in a fixed order: settings, run counter and license, language, then
    ''' either the interactive form or the command-line branches. Any Exit Sub ends the program,
    ''' because nothing runs after main returns. The switch loop only records choices into local
    ''' variables; the work happens afterwards, in the If MyModule blocks, once all arguments are
    ''' read.
    ''' </summary>
    Sub main(ByVal args() As String)
        Dim MyModule As String = ""
        Dim MyDFQName As String = ""
        Dim MyDFQPath As String = ""
        Dim MyFLRName As String = ""
        Dim MyFLRPath As String = ""
        Dim MyExcelSrcFile As String = ""
        Dim MyExcelDstFile As String = ""
        Dim MyExcelRulesDst As String = ""
        Dim MyCriteria As String = ""
        Dim MySize As Double = 0.0
        Dim MyFilterPattern As String = ""
        ' Substitution values for macro placeholders. /P1= through /P99= land in slots 1 to 99,
        ' slots 0 and 100 are never filled, and any slot not given on the command line stays
        ' Nothing.
        Dim MyParameters(100) As String

        '-----------------------------------------
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Settings.xml") = False Then
            ' When Settings.xml is absent, the defaults are built in memory and written out. A
            ' failed save is only reported, and startup continues with the in-memory defaults.
            MsgBox("Settings file missing. Resetting to defaults!", MsgBoxStyle.Information)
            ResetSettings(AppSettings)
            Try
                AppSettings.SaveSettings()
            Catch ex As Exception
                MsgBox("Failing to save settings : " & ex.Message, MsgBoxStyle.Critical)
            End Try
        Else
            Try
                ' After loading, VerifySettings adds any default names missing from the file. Any
                ' exception here ends the program, because every later step reads settings without
                ' further checks.
                AppSettings.LoadSettings()
                VerifySettings()
            Catch ex As Exception
                MsgBox("Failing to load settings : " & ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        '------------------------------------------
        Dim CheckLic As Boolean = True
        If args.Count > 0 Then
            For Each val As String In args
                ' /NOLICENSE only needs to be a prefix of any argument, in any position. It turns
                ' off both the run counter update and the license check below.
                If val.StartsWith("/NOLICENSE") Then
                    CheckLic = False
                End If
            Next
        End If
        'la licenza va usata solo in caso di esecuzione batch in quanto 
        'verifica la validità della seriale ma non e' possibile ottenerla dalla macchina senza averla
        '---------------
        If CheckLic = True Then
            ' CurrentL is a persisted run counter. Non-numeric text is replaced by 99999, and
            ' values above 99999 by 9999, before the increment. So a missing counter becomes
            ' 100000, a counter of 100000 becomes 10000, and the ResetSettings default of 0
            ' becomes 1 on the first counted run.
            If Not IsNumeric(AppSettings.GetSetting("CurrentL")) Then
                AppSettings.SaveSetting("CurrentL", "99999")
            Else
                If CLng(AppSettings.GetSetting("CurrentL")) > 99999 Then AppSettings.SaveSetting("CurrentL", "9999")
            End If
            ' The incremented counter is written to Settings.xml at once, so the count is stored
            ' even if the program later ends early, for example through the CLOSE macro command.
            AppSettings.SaveSetting("CurrentL", CStr(CLng(AppSettings.GetSetting("CurrentL")) + 1))
            AppSettings.SaveSettings()
            ' LicenseCheck receives the new count and reports a failure itself with a message box.
            If LicenseCheck(CLng(AppSettings.GetSetting("CurrentL"))) Then
            End If
        End If
        '-------------------------------------------
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Lang.csv") = False Then
            ' The language file is required; main ends here if it is missing.
            MsgBox("Language file missing. Please reinstall!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            myLang.LangFile = My.Application.Info.DirectoryPath & "\Lang.csv"
            ' A Nothing result from CountLanguages is treated as an unreadable file, which is why
            ' the message also mentions the file being open in another editor.
            Dim myLngList() As String = myLang.CountLanguages
            If myLngList Is Nothing Then
                MsgBox("Language file Lang.csv may be corrupt (or opened for edit). Please reinstall (or close the file)!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' CurrentLang is stored zero-based while SetLanguage gets a one-based number, so the
            ' default "0" selects language 1.
            myLang.SetLanguage(CInt(AppSettings.GetSetting("CurrentLang")) + 1)
        End If
        '-------------------------------------------
        If args.Count = 0 Then
            'Nessun parametro, resto in interattivo
            Dim mfrmMain As New frmMain
            ' With no arguments the program stays interactive. MyModule then remains empty, so
            ' none of the module checks further down match after the dialog closes.
            mfrmMain.ShowDialog()
        Else
            'interpreta i parametri
            For Each val As String In args

                'Macro mode
                '----------------------------------
                If val.StartsWith("/MACRO=") Then
                    ' Right(val, Len(val) - 7) drops the 7-character "/MACRO=" prefix, so
                    ' "/MACRO=C:\run.mac" gives "C:\run.mac". MyFilterPattern carries the macro
                    ' file path from here on.
                    MyFilterPattern = Microsoft.VisualBasic.Right(val, Len(val) - 7)
                    MyModule = "MACRO"
                End If
                ' Each argument is tried against /P1= to /P99=. The trailing "=" keeps the
                ' prefixes apart: "/P12=x" does not start with "/P1=", so "x" lands only in slot
                ' 12.
                For i As Integer = 1 To 99
                    Dim myParam As String = "/P" & i.ToString & "="
                    If val.StartsWith(myParam) Then
                        MyParameters(i) = Microsoft.VisualBasic.Right(val, Len(val) - Len(myParam))
                        Debug.Print("/P" & i & "=" & MyParameters(i))
                    End If
                Next
                '---------------------------------------

                'nome del file
                If val.StartsWith("/FILE=") Then
                    ' A /FILE= with nothing after it leaves the name empty, which lets the
                    ' DFQ-writing branches fall back to the DFQName setting.
                    If Microsoft.VisualBasic.Right(val, Len(val) - 6) <> "" Then MyDFQName = Microsoft.VisualBasic.Right(val, Len(val) - 6)
                End If
                '--------------------------
                If val.StartsWith("/PATH=") Then
                    ' An empty /PATH= is stored as given. The DFQ-writing branches still replace
                    ' an empty path with the DFQPath setting, but the FLR and PCD FLR exports use
                    ' it as is.
                    MyDFQPath = Microsoft.VisualBasic.Right(val, Len(val) - 6)
                End If

                If val.StartsWith("/SRC=") Then
                    ' /SRC=, /DST=, /RUL= and /CRI= each strip their 5-character prefix. /SRC= is
                    ' the input file of the converters, /DST= and /RUL= feed the spreadsheet and
                    ' text exports, and /CRI= goes to the text and QDS loaders.
                    MyExcelSrcFile = Microsoft.VisualBasic.Right(val, Len(val) - 5)
                End If

                If val.StartsWith("/DST=") Then
                    MyExcelDstFile = Microsoft.VisualBasic.Right(val, Len(val) - 5)
                End If

                If val.StartsWith("/RUL=") Then
                    MyExcelRulesDst = Microsoft.VisualBasic.Right(val, Len(val) - 5)
                End If

                If val.StartsWith("/CRI=") Then
                    MyCriteria = Microsoft.VisualBasic.Right(val, Len(val) - 5)
                End If

                ' /TUS= is kept only when IsNumeric accepts it; otherwise MySize stays 0.0. MySize
                ' is passed only to LoadInspectionFromTXT.
                If val.StartsWith("/TUS=") Then
                    If IsNumeric(Microsoft.VisualBasic.Right(val, Len(val) - 5)) Then _
                        MySize = Microsoft.VisualBasic.Right(val, Len(val) - 5)
                End If

                'modulo di esportazione
                '-------------------------------------
                If val = "/DFQ" Then MyModule = "DFQ"
                ' Module switches are compared exactly and case-sensitively. Every argument is
                ' tested against all of them, so when two module switches are given the later one
                ' wins: "/DFQ /SCR" runs SCR.
                If val = "/SCR" Then MyModule = "SCR"
                If val = "/XLS01" Then MyModule = "XLS01"
                If val = "/XLS02" Then MyModule = "XLS02"
                If val = "/TXT01" Then MyModule = "TXT01"
                If val = "/FLR" Then MyModule = "FLR"
                If val = "/API" Then MyModule = "API"

                ' Each converter switch is accepted in an arrow form and a plain-dash form, and
                ' both store the arrow spelling. That is why the branches below only compare
                ' against the arrow keys.
                If val = "/PCDGear->QDS" Then MyModule = "PCDGear->QDS"
                If val = "/PCDGear-QDS" Then MyModule = "PCDGear->QDS"

                If val = "/Calypso->DFQ" Then MyModule = "Calypso->DFQ"
                If val = "/Calypso-DFQ" Then MyModule = "Calypso->DFQ"

                If val = "/Manual" Then MyModule = "Manual"

                If val = "/PCD->SCR" Then MyModule = "PCD->SCR"
                If val = "/PCD-SCR" Then MyModule = "PCD->SCR"

                If val = "/PCD->FLR->SCR" Then MyModule = "PCD->FLR->SCR"
                If val = "/PCD-FLR-SCR" Then MyModule = "PCD->FLR->SCR"

                If val = "/PCD->FLR" Then MyModule = "PCD->FLR"
                If val = "/PCD-FLR" Then MyModule = "PCD->FLR"

                If val = "/SQL" Then MyModule = "SQL"

                If val = "/MTR->DFQ" Then MyModule = "MTR->DFQ"
                If val = "/MTR-DFQ" Then MyModule = "MTR->DFQ"

                If val = "/CNCSiemens->DFQ" Then MyModule = "CNCSiemens->DFQ"
                If val = "/CNCSiemens-DFQ" Then MyModule = "CNCSiemens->DFQ"

                If val = "/Klingelnberg->DFQ" Then MyModule = "Klingelnberg->DFQ"
                If val = "/Klingelnberg-DFQ" Then MyModule = "Klingelnberg->DFQ"

                If val = "/MEA->DFQ" Then MyModule = "MEA->DFQ"
                If val = "/MEA-DFQ" Then MyModule = "MEA->DFQ"

                If val = "/PRT->DFQ" Then MyModule = "PRT->DFQ"
                If val = "/PRT-DFQ" Then MyModule = "PRT->DFQ"

                If val = "/XML01->DFQ" Then MyModule = "XML01->DFQ"
                If val = "/XML01-DFQ" Then MyModule = "XML01->DFQ"

                If val = "/QDS->SCR" Then MyModule = "QDS->SCR"
                If val = "/QDS-SCR" Then MyModule = "QDS->SCR"


                If val = "/QDS->DFQ" Then MyModule = "QDS->DFQ"
                If val = "/QDS-DFQ" Then MyModule = "QDS->DFQ"

                If val = "/QDS->XLS01" Then MyModule = "QDS->XLS01"
                If val = "/QDS-XLS01" Then MyModule = "QDS->XLS01"

                If val = "/QDS->XLS02" Then MyModule = "QDS->XLS02"
                If val = "/QDS-XLS02" Then MyModule = "QDS->XLS02"

                If val = "/QDS->TXT01" Then MyModule = "QDS->TXT01"
                If val = "/QDS-TXT01" Then MyModule = "QDS->TXT01"

                If val = "/QDS->SQL" Then MyModule = "QDS->SQL"
                If val = "/QDS-SQL" Then MyModule = "QDS->SQL"

                If val = "/QDS->FLR" Then MyModule = "QDS->FLR"
                If val = "/QDS-FLR" Then MyModule = "QDS->FLR"

                If val = "/QDS->API" Then MyModule = "QDS->API"
                If val = "/QDS-API" Then MyModule = "QDS->API"

                If val = "/CSVTaylorHobson->DFQ" Then MyModule = "CSVTaylorHobson->SCR"
                If val = "/CSVTaylorHobson-SCR" Then MyModule = "CSVTaylorHobson->SCR"


            'Entriamo nel campo "azioni"
            '-----------------------------------------
            Next
            ' Macro mode runs a script line by line against the shared collection, then opens the
            ' main form with the result. A missing script file ends main before anything is read.
            If MyModule = "MACRO" Then
                If Not My.Computer.FileSystem.FileExists(MyFilterPattern) Then
                    MessageBox.Show("Macro file " & MyFilterPattern & " not found!", "Macro error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                ' LineCntr counts every physical line, including skipped comment and blank lines,
                ' so the line number in error titles matches what an editor shows.
                Dim LineCntr As Integer = 0
                ' The script is decoded as ISO-8859-1, so accented characters in single-byte
                ' script files come through unchanged.
                Using sr As New IO.StreamReader(MyFilterPattern, System.Text.Encoding.GetEncoding("iso-8859-1"))
                    Do
                        Dim line As String = sr.ReadLine
                        LineCntr += 1
                        ' ReadLine returns Nothing at end of file. Apart from the error paths that
                        ' Exit Sub and the CLOSE command, this is the only way out of the loop.
                        If line Is Nothing Then Exit Do
                        ' Lines starting with "$" are comments, and blank lines are ignored.
                        If Not (line.StartsWith("$") Or line.Trim.Length = 0) Then
                            ' Splitting on single spaces and rejoining words 2 onward with one
                            ' space restores the rest of the line exactly, repeated spaces
                            ' included. So "IMPORTFLR C:\my file.flr" gives command IMPORTFLR and
                            ' argument "C:\my file.flr".
                            Dim myWords() As String = line.Split(" ")
                            Dim MyCmd As String = ""
                            Dim MyArgs As String = ""
                            MyCmd = myWords(0)
                            If myWords.Length > 1 Then
                                MyArgs = myWords(1)
                                For m As Integer = 2 To (myWords.Length - 1)
                                    MyArgs = MyArgs & " " & myWords(m)
                                Next
                                ' Placeholders are replaced from %99 down to %1 so longer numbers
                                ' are handled first: if %1 went first, "%12" would become the /P1=
                                ' value followed by "2". An unset slot is Nothing, which
                                ' String.Replace treats as removing the placeholder.
                                For m As Integer = 99 To 1 Step -1
                                    MyArgs = MyArgs.Replace("%" & m.ToString, MyParameters(m))
                                Next
                            End If
                            ' Commands are matched exactly and case-sensitively. An unknown
                            ' command does nothing and the script carries on with the next line.
                            Select Case MyCmd
                                Case "IMPORTFLR"
                                    ' IMPORTFLR loads an FLR file using the FLRTFLegend and
                                    ' FLRTFLegendQDAS settings. It then runs the usual calculation
                                    ' sequence with index -1, while the dictionary step is given
                                    ' 0, as in every branch.
                                    myDims.LoadFLR("1", MyArgs, AppSettings.GetSetting("FLRTFLegend"), AppSettings.GetSetting("FLRTFLegendQDAS"))
                                    myDims.CalcDev(-1)
                                    myDims.CalcSL(-1)
                                    myDims.CalcOOT(-1)
                                    myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                                    ' UseAxesDictionary is text converted implicitly to Boolean,
                                    ' so it must hold "True", "False" or a number. Any other text
                                    ' raises an invalid cast exception at this point.
                                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                                Case "MERGE"
                                    ' MERGE works on the inspections already loaded, passing the
                                    ' FLRKeyTF setting, and then recomputes. It therefore depends
                                    ' on earlier IMPORTFLR lines in the same script.
                                    myDims.MergeInspections(AppSettings.GetSetting("FLRKeyTF"))
                                    myDims.CalcDev(-1)
                                    myDims.CalcSL(-1)
                                    myDims.CalcOOT(-1)
                                    myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                                Case "DELETE"
                                    ' DELETE silently skips a file that does not exist. A failed
                                    ' delete stops the whole macro and shows the line number in
                                    ' the title.
                                    If My.Computer.FileSystem.FileExists(MyArgs) Then
                                        Try
                                            My.Computer.FileSystem.DeleteFile(MyArgs)
                                        Catch ex As Exception
                                            MessageBox.Show("DELETE of " & MyArgs & " failed!" & vbCrLf & ex.Message, "Macro error on line #" & LineCntr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                            Exit Sub
                                        End Try
                                    End If
                                Case "EXPORTFLR"
                                    ' EXPORTFLR takes a full path and passes its folder and file
                                    ' name separately.
                                    myDims.ExportFLR(-1, IO.Path.GetDirectoryName(MyArgs), IO.Path.GetFileName(MyArgs))
                                Case "EXPORTAPI"
                                    ' EXPORTAPI ignores its argument; endpoint, key and content
                                    ' type all come from settings.
                                    myDims.WebAPI(0, AppSettings.GetSetting("WebApiEndPoint"), AppSettings.GetSetting("WebApiKey"), AppSettings.GetSetting("WebApiContentType"))
                                Case "EXPORTSQL"
                                    ' The connection string is read from settings on each
                                    ' EXPORTSQL. The dataset is cleared before it is refilled from
                                    ' inspection 0, so a second EXPORTSQL line sends only the
                                    ' current rows.
                                    SQLHelper.ConnString = AppSettings.GetSetting("SQL_ConnString")
                                    SQLHelper.DS.Clear()
                                    myDims.ToSQLDataSet(0, SQLHelper.DS, 5, AppSettings.GetSetting("SQL_TFNames"))
                                    SQLHelper.SendDSToSQL()
                                Case "EXPORTXLS02"
                                    ' The arguments are split on commas and exactly two parts are
                                    ' required, rules then output, for example
                                    ' "rules.xml,C:\out.xlsx". A comma inside either path changes
                                    ' the count and stops the macro.
                                    Dim myArgArray() As String = MyArgs.Split(",")
                                    If myArgArray.Count = 2 Then
                                        myDims.Excel02(-1, myArgArray(0), myArgArray(1), AppSettings.GetSetting("AnglesVisualization"))
                                    Else
                                        MessageBox.Show("Wrong number of arguments for EXPORTXLS02 - 2 arguments are needed (rules and output file)", "Macro error on line #" & LineCntr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                        Exit Sub
                                    End If
                                Case "EXPORTTXT01"
                                    ' EXPORTTXT01 follows the same two-argument rule. Unlike the
                                    ' command-line TXT01 branch, it applies no "Standard" fallback
                                    ' for the rules.
                                    Dim myArgArray() As String = MyArgs.Split(",")
                                    If myArgArray.Count = 2 Then
                                        myDims.Text01(0, myArgArray(0), myArgArray(1), False)
                                    Else
                                        MessageBox.Show("Wrong number of arguments for EXPORTTXT01 - 2 arguments are needed (rules and output file)", "Macro error on line #" & LineCntr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                        Exit Sub
                                    End If
                                ' CLOSE ends the process at once and skips the main form that
                                ' otherwise opens after the script.
                                Case "CLOSE"
                                    End
                            End Select

                        End If
                    Loop
                End Using
                ' After the script, the default frmMain instance gets the status bar update and a
                ' dataset built from inspection 0 before it is shown. LoadLastDimensions is saved
                ' as "False" first, as in every branch that opens the form on freshly loaded data.
                frmMain.UpdateStatusBar(0)
                myDims.ToDataSet(0, frmMain.DataSetView, AppSettings.GetSetting("ViewDecimals"), AppSettings.GetSetting("AnglesVisualization"))
                frmMain.RefreshView(True)
                AppSettings.SaveSetting("LoadLastDimensions", "False")
                frmMain.ShowDialog()
            End If

            ' DFQ reads the fixed flexreport2.txt file, processes inspection 0 and writes a DFQ
            ' file. A False return from the loader skips all processing and only reports the
            ' error. The name and folder fall back to the DFQName and DFQPath settings when they
            ' were not given.
            If MyModule = "DFQ" Then
                'Dimensional Quality Data Format
                If myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) = False Then  'carica un file DimensionalQualityData
                    MsgBox("Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!", MsgBoxStyle.Critical)
                Else
                    myDims.CalcDev(0)
                    myDims.CalcSL(0)
                    myDims.CalcOOT(0)
                    myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                    If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")
                    ' The decimals and customization settings go through CInt, so non-numeric text
                    ' in them raises an exception here.
                    myDims.CreateDFQ(0, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
                End If
            End If
            '---------------------------------------------------

            If MyModule = "FLR" Then
                'Featureline Format
                If myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) = False Then  'carica un file DimensionalQualityData
                    MsgBox("Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!", MsgBoxStyle.Critical)
                Else
                    myDims.CalcDev(0)
                    myDims.CalcSL(0)
                    myDims.CalcOOT(0)
                    myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    ' FLR uses the same text input but exports with MyDFQPath and MyDFQName
                    ' exactly as parsed; no settings fallback is applied in this branch.
                    myDims.ExportFLR(0, MyDFQPath, MyDFQName)
                End If
            End If
            '---------------------------------------------------
            If MyModule = "PCD->SCR" Then
                ' PCDExists(True) is checked first. Without it, the branch shows the MSG04 text
                ' and ends before the collection is touched.
                If frmMain.PCDExists(True) = False Then
                    MsgBox(myLang.GetV("MSG04"), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' frmWait is shown non-modally while loading, and is closed and disposed before
                ' the main form appears.
                Dim fWait As New frmWait
                fWait.Show()
                myDims.Inspections.Clear()
                ' LoadInspectionFromPCD receives the same flexreport2.txt path that
                ' LoadInspectionFromTXT reads on the next line, so the two calls must stay in this
                ' order.
                myDims.LoadInspectionFromPCD("1", AppSettings.GetSetting("PCDMakeInvisibleOnImport"), CInt(AppSettings.GetSetting("PCDDatumTypePattern")), "C:\hexagon\flexreport2\flexreport2.txt", CInt(AppSettings.GetSetting("PCDSplitTPAndSize")))
                myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) 'carica un file DimensionalQualityData
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                AppSettings.SaveSetting("LoadLastDimensions", "False")
                fWait.Close()
                fWait.Dispose()
                ' The inspections make a round trip through Inspections.xml into a new form before
                ' it is shown modally. RefreshView runs only after that dialog has been closed.
                Dim mfrmMain As New frmMain
                mfrmMain.SaveInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                mfrmMain.LoadInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                mfrmMain.ShowDialog()
                mfrmMain.RefreshView(True)
            End If
            '---------------------------------------------------
            If MyModule = "PCD->FLR->SCR" Then
                ' PCD->FLR->SCR repeats the PCD->SCR steps and adds an FLR export, using MyDFQPath
                ' and MyDFQName as parsed, between the load and the form.
                If frmMain.PCDExists(True) = False Then
                    MsgBox(myLang.GetV("MSG04"), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Dim fWait As New frmWait
                fWait.Show()
                myDims.Inspections.Clear()
                myDims.LoadInspectionFromPCD("1", AppSettings.GetSetting("PCDMakeInvisibleOnImport"), CInt(AppSettings.GetSetting("PCDDatumTypePattern")), "C:\hexagon\flexreport2\flexreport2.txt", CInt(AppSettings.GetSetting("PCDSplitTPAndSize")))
                myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) 'carica un file DimensionalQualityData
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                AppSettings.SaveSetting("LoadLastDimensions", "False")
                fWait.Close()
                fWait.Dispose()
                myDims.ExportFLR(0, MyDFQPath, MyDFQName)
                Dim mfrmMain As New frmMain
                mfrmMain.SaveInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                mfrmMain.LoadInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                mfrmMain.ShowDialog()
                mfrmMain.RefreshView(True)
            End If

            '-----------------------------------------------------------
            If MyModule = "PCD->FLR" Then
                ' PCD->FLR loads the same way as PCD->SCR but ends after the FLR export without
                ' opening a form. It still saves LoadLastDimensions as "False".
                If frmMain.PCDExists(True) = False Then
                    MsgBox(myLang.GetV("MSG04"), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Dim fWait As New frmWait
                fWait.Show()
                myDims.Inspections.Clear()
                myDims.LoadInspectionFromPCD("1", AppSettings.GetSetting("PCDMakeInvisibleOnImport"), CInt(AppSettings.GetSetting("PCDDatumTypePattern")), "C:\hexagon\flexreport2\flexreport2.txt", CInt(AppSettings.GetSetting("PCDSplitTPAndSize")))
                myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) 'carica un file DimensionalQualityData
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                AppSettings.SaveSetting("LoadLastDimensions", "False")
                fWait.Close()
                fWait.Dispose()
                myDims.ExportFLR(0, MyDFQPath, MyDFQName)
            End If


            '----------------------------------------------------------
            If MyModule = "SCR" Then
                ' SCR uses the text-file input like DFQ, but hands the result to a new main form
                ' through Inspections.xml instead of exporting it.
                If myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) = False Then  'carica un file DimensionalQualityData
                    MsgBox("Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!", MsgBoxStyle.Critical)
                Else
                    myDims.CalcDev(0)
                    myDims.CalcSL(0)
                    myDims.CalcOOT(0)
                    myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    AppSettings.SaveSetting("LoadLastDimensions", "False")
                    Dim mfrmMain As New frmMain
                    mfrmMain.SaveInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                    mfrmMain.LoadInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                    mfrmMain.ShowDialog()
                    mfrmMain.RefreshView(True)
                End If
            End If
            '----------------------------------------------------------
            If MyModule = "XLS01" Then
                If myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) = False Then  'carica un file DimensionalQualityData
                    MsgBox("Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!", MsgBoxStyle.Critical)
                Else
                    ' The destination lock check runs only after a successful load and before any
                    ' calculation. Cancelling the prompt ends main with nothing written.
                    If VerifyLockedFile(MyExcelDstFile) = False Then Exit Sub
                    myDims.CalcDev(0)
                    myDims.CalcSL(0)
                    myDims.CalcOOT(0)
                    myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    ' Excel01 receives the /SRC=, /RUL= and /DST= values, in that order.
                    myDims.Excel01(0, MyExcelSrcFile, MyExcelRulesDst, MyExcelDstFile)
                End If
            End If
            ' XLS02 differs from XLS01 only in the export call. Excel02 takes rules, destination
            ' and the AnglesVisualization setting, and /SRC= is not used.
            If MyModule = "XLS02" Then
                If myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) = False Then  'carica un file DimensionalQualityData
                    MsgBox("Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!", MsgBoxStyle.Critical)
                Else
                    If VerifyLockedFile(MyExcelDstFile) = False Then Exit Sub
                    myDims.CalcDev(0)
                    myDims.CalcSL(0)
                    myDims.CalcOOT(0)
                    myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    myDims.Excel02(0, MyExcelRulesDst, MyExcelDstFile, AppSettings.GetSetting("AnglesVisualization"))
                End If
            End If
            ' TXT01 uses the text-file input and exports it through Text01. The last argument is
            ' False in every Text01 call in this module.
            If MyModule = "TXT01" Then
                If myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) = False Then  'carica un file DimensionalQualityData
                    MsgBox("Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!", MsgBoxStyle.Critical)
                Else
                    myDims.CalcDev(0)
                    myDims.CalcSL(0)
                    myDims.CalcOOT(0)
                    myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    ' An empty /RUL= falls back to the rules name "Standard".
                    If MyExcelRulesDst = "" Then MyExcelRulesDst = "Standard"
                    myDims.Text01(0, MyExcelRulesDst, MyExcelDstFile, False)
                End If
            End If
            '---------------------------------------------------
            If MyModule = "SQL" Then
                ' SQL repeats the macro EXPORTSQL steps after a text-file load: connection string
                ' from settings, dataset cleared, filled from inspection 0, then sent.
                If myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) = False Then  'carica un file DimensionalQualityData
                    MsgBox("Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!", MsgBoxStyle.Critical)
                Else
                    myDims.CalcDev(0)
                    myDims.CalcSL(0)
                    myDims.CalcOOT(0)
                    myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    SQLHelper.ConnString = AppSettings.GetSetting("SQL_ConnString")
                    SQLHelper.DS.Clear()
                    myDims.ToSQLDataSet(0, SQLHelper.DS, 5, AppSettings.GetSetting("SQL_TFNames"))
                    SQLHelper.SendDSToSQL()
                End If
            End If

            '----------------------------------------------------
            If MyModule = "API" Then
                ' API loads the text file and posts inspection 0 using the WebApi endpoint, key
                ' and content type settings.
                If myDims.LoadInspectionFromTXT("c:\Hexagon\FlexReport2\flexreport2.txt", "1", CInt(AppSettings.GetSetting("DFQDecimalsOverride")), MyCriteria, MySize) = False Then  'carica un file DimensionalQualityData
                    MsgBox("Error loading text file c:\Hexagon\FlexReport2\flexreport2.txt!", MsgBoxStyle.Critical)
                Else
                    myDims.CalcDev(0)
                    myDims.CalcSL(0)
                    myDims.CalcOOT(0)
                    myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                    If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                    myDims.WebAPI(0, AppSettings.GetSetting("WebApiEndPoint"), AppSettings.GetSetting("WebApiKey"), AppSettings.GetSetting("WebApiContentType"))
                End If
            End If
            '--------------------------------------------------
            If MyModule = "PCDGear->QDS" Then
                ' PCDGear->QDS checks no input file. Its loader gets three layout paths, a divider
                ' and two text-field lists from settings, and the result goes to the file named by
                ' IOFMQDSExportName.
                myDims.Inspections.Clear()
                myDims.LoadInspectionFromPCDgear("1", AppSettings.GetSetting("PCDGearProfileHelix"), AppSettings.GetSetting("PCDGearAdjacentPitchRunout"), AppSettings.GetSetting("PCDGearIndividualPitchRunout"), AppSettings.GetSetting("PCDGearDivider"), AppSettings.GetSetting("PCDGearTFImport"), AppSettings.GetSetting("PCDGearTF"))
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                myDims.IOFM_QDS(0, AppSettings.GetSetting("IOFMQDSExportName"))
            End If
            '---------------------------------------------------
            If MyModule = "Calypso->DFQ" Then
                ' This converter and the ones after it first require the /SRC= file to exist,
                ' ending main otherwise. They clear the collection so only this file's inspections
                ' are exported.
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File dose not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                ' Here a False return from the loader ends main before any calculation or export.
                If myDims.LoadCalypso("1", MyExcelSrcFile, "", AppSettings.GetSetting("CalypsoHdrColumns"), AppSettings.GetSetting("CalypsoHdrTFNames"), AppSettings.GetSetting("CalypsoHdrKFields"), AppSettings.GetSetting("CalypsoChrColumns"), AppSettings.GetSetting("CalypsoChrTFNames"), AppSettings.GetSetting("CalypsoChrKFields")) = False Then Exit Sub 'carica un file DimensionalQualityData
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")

                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")
                myDims.CreateDFQ(0, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
            End If
            '----------------------------------------------------
            If MyModule = "MTR->DFQ" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                ' Header and characteristic layouts come from settings and pair by position. With
                ' the defaults, column list "2|3|5|6|7|4|8" against
                ' "Name|Axis|Nominal|UT|LT|Meas|Ref" reads Name from column 2 and Meas from column
                ' 4.
                myDims.LoadMetrolog("1", MyExcelSrcFile, "", AppSettings.GetSetting("MetrologHdrLines"), AppSettings.GetSetting("MetrologHdrTFNames"), AppSettings.GetSetting("MetrologHdrKFields"), AppSettings.GetSetting("MetrologChrColumns"), AppSettings.GetSetting("MetrologChrTFNames"), AppSettings.GetSetting("MetrologChrKFields"), AppSettings.GetSetting("MetrologHdrDateTime"), AppSettings.GetSetting("MetrologChrStartLine"))
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")
                myDims.CreateDFQ(0, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
            End If
            '---------------------------------------------------
            If MyModule = "CNCSiemens->DFQ" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                myDims.LoadCNCSiemens("1", MyExcelSrcFile)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")
                myDims.CreateDFQ(0, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
            End If
            '-----------------------------------------------------
            If MyModule = "Klingelnberg->DFQ" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                ' Besides the legend settings, this loader is given a fixed reference text file
                ' path.
                myDims.LoadKlingelnberg("1", MyExcelSrcFile, AppSettings.GetSetting("KlingelnbergLegend"), AppSettings.GetSetting("KlingelnbergLegendQDAS"), "C:\Hexagon\Flexreport2\Klingelnberg_ref.txt")
                ' Calculations run with index -1, and the loop below writes one DFQ per enabled
                ' inspection instead of a single export of inspection 0.
                myDims.CalcDev(-1)
                myDims.CalcSL(-1)
                myDims.CalcOOT(-1)
                myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")

                Dim tmpDim As clsInspection
                ' tmpDimCntr advances for every inspection, enabled or not, so the index passed to
                ' CreateDFQ stays equal to the inspection's position. If inspection 0 is disabled
                ' and 1 enabled, only index 1 is exported.
                Dim tmpDimCntr As Integer = 0
                For Each tmpDim In myDims.Inspections
                    If tmpDim.Enabled = True Then
                        myDims.CreateDFQ(tmpDimCntr, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
                        ' A 100 ms pause separates consecutive DFQ exports.
                        Threading.Thread.Sleep(100)
                    End If
                    tmpDimCntr += 1
                Next
            End If

            '--------------------------------------------------
            If MyModule = "MEA->DFQ" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                ' MEA input uses the MEALegend and MEALegendQDAS settings and the same
                ' per-inspection export loop as above.
                myDims.LoadMEA("1", MyExcelSrcFile, AppSettings.GetSetting("MEALegend"), AppSettings.GetSetting("MEALegendQDAS"))
                myDims.CalcDev(-1)
                myDims.CalcSL(-1)
                myDims.CalcOOT(-1)
                myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")

                Dim tmpDim As clsInspection
                Dim tmpDimCntr As Integer = 0
                For Each tmpDim In myDims.Inspections
                    If tmpDim.Enabled = True Then
                        myDims.CreateDFQ(tmpDimCntr, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
                        Threading.Thread.Sleep(100)
                    End If
                    tmpDimCntr += 1
                Next
            End If
            '---------------------------------------------------
            If MyModule = "XML01->DFQ" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                ' XML01 input yields inspection 0, which is exported like the other single-file
                ' converters.
                myDims.LoadXML01("1", MyExcelSrcFile)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")
                myDims.CreateDFQ(0, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
            End If
            '--------------------------------------------------
            If MyModule = "PRT->DFQ" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                ' PRT input is read by LoadOGPTXT and exported through the same per-inspection
                ' loop.
                myDims.LoadOGPTXT("1", MyExcelSrcFile)
                myDims.CalcDev(-1)
                myDims.CalcSL(-1)
                myDims.CalcOOT(-1)
                myDims.ASCIIGraph(-1, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")

                Dim tmpDim As clsInspection
                Dim tmpDimCntr As Integer = 0
                For Each tmpDim In myDims.Inspections
                    If tmpDim.Enabled = True Then
                        myDims.CreateDFQ(tmpDimCntr, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
                        Threading.Thread.Sleep(100)
                    End If
                    tmpDimCntr += 1
                Next
            End If
            '------------------------------------------------------
            If MyModule = "QDS->DFQ" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                ' LoadQDS gets the descriptor, name and K-field lists, the /CRI= criteria and a
                ' fixed 0.0 as the last argument, so /TUS= has no effect on the QDS branches.
                myDims.LoadQDS("1", MyExcelSrcFile, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields"), MyCriteria, 0.0)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")
                myDims.CreateDFQ(0, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
            End If
            '---------------------------------------------------
            If MyModule = "QDS->FLR" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                myDims.LoadQDS("1", MyExcelSrcFile, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields"), MyCriteria, 0.0)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
                If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")
                ' Here the settings fallback for name and folder is applied before ExportFLR,
                ' unlike in the FLR branch.
                myDims.ExportFLR(0, MyDFQPath, MyDFQName)
            End If
            '-----------------------------------------------------
            If MyModule = "QDS->SCR" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myDims.Inspections.Clear()
                myDims.LoadQDS("1", MyExcelSrcFile, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields"), MyCriteria, 0.0)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                ' QDS->SCR shows the QDS data in a new main form through the same Inspections.xml
                ' round trip as SCR.
                AppSettings.SaveSetting("LoadLastDimensions", "False")
                Dim mfrmMain As New frmMain
                mfrmMain.SaveInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                mfrmMain.LoadInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
                mfrmMain.ShowDialog()
                mfrmMain.RefreshView(True)
            End If
            '-----------------------------------------------------
            If MyModule = "QDS->XLS01" Then
                ' The destination lock is checked before loading. Excel01 is given an empty source
                ' argument on this path.
                If VerifyLockedFile(MyExcelDstFile) = False Then Exit Sub
                myDims.Inspections.Clear()
                myDims.LoadQDS("1", MyExcelSrcFile, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields"), MyCriteria, 0.0)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                myDims.Excel01(0, "", MyExcelRulesDst, MyExcelDstFile)
            End If
            '-----------------------------------------------------
            If MyModule = "QDS->XLS02" Then
                ' QDS->XLS02 checks the source file and then the destination lock, both before
                ' clearing the collection.
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("Source file does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If VerifyLockedFile(MyExcelDstFile) = False Then Exit Sub
                myDims.Inspections.Clear()
                myDims.LoadQDS("1", MyExcelSrcFile, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields"), MyCriteria, 0.0)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                myDims.Excel02(0, MyExcelRulesDst, MyExcelDstFile, AppSettings.GetSetting("AnglesVisualization"))
            End If
            '-----------------------------------------------------
            If MyModule = "QDS->TXT01" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File dose not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' QDS->TXT01 applies the same "Standard" rules fallback as TXT01.
                myDims.Inspections.Clear()
                myDims.LoadQDS("1", MyExcelSrcFile, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields"), MyCriteria, 0.0)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                If MyExcelRulesDst = "" Then MyExcelRulesDst = "Standard"
                myDims.Text01(0, MyExcelRulesDst, MyExcelDstFile, False)
            End If
            '---------------------------------------------------
            If MyModule = "QDS->SQL" Then
                If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                    MsgBox("File dose not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' QDS->SQL follows the same clear, fill and send sequence as the SQL branch.
                myDims.Inspections.Clear()
                myDims.LoadQDS("1", MyExcelSrcFile, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields"), MyCriteria, 0.0)
                myDims.CalcDev(0)
                myDims.CalcSL(0)
                myDims.CalcOOT(0)
                myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
                If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
                SQLHelper.ConnString = AppSettings.GetSetting("SQL_ConnString")
                SQLHelper.DS.Clear()
                myDims.ToSQLDataSet(0, SQLHelper.DS, 5, AppSettings.GetSetting("SQL_TFNames"))
                SQLHelper.SendDSToSQL()
            End If
        End If
        '---------------------------------------------------
        If MyModule = "QDS->API" Then
            ' This check and the two after it sit outside the argument branch. Without arguments
            ' MyModule is still empty, so they only match when a switch set it.
            If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                Exit Sub
            End If
            myDims.Inspections.Clear()
            myDims.LoadQDS("1", MyExcelSrcFile, AppSettings.GetSetting("QDSTFDescriptors"), AppSettings.GetSetting("QDSTFNames"), AppSettings.GetSetting("QDSTFKFields"), MyCriteria, 0.0)
            myDims.CalcDev(0)
            myDims.CalcSL(0)
            myDims.CalcOOT(0)
            myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
            If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
            myDims.WebAPI(0, AppSettings.GetSetting("WebApiEndPoint"), AppSettings.GetSetting("WebApiKey"), AppSettings.GetSetting("WebApiContentType"))
        End If

        '----------------------------------------------------
        If MyModule = "CSVTaylorHobson->SCR" Then
            If My.Computer.FileSystem.FileExists(MyExcelSrcFile) = False Then
                MsgBox("File does not exists : " & MyExcelSrcFile, MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' FreeFile supplies an unused file number for the FileOpen and LineInput calls.
            Dim filecounter As Long = FreeFile()
            Dim myUnit As String = "undef"
            Dim myPrecision As String = "undef"
            Dim myMeasurementCell As String = "undef"
            Try
                ' Three key=value lines are read in fixed order: unit, precision, measurement
                ' cell. Only the text between the first "=" and any second "=" is kept, so
                ' "Unit=mm" gives "mm". A missing file or a line without "=" closes the file and
                ' leaves the values not yet read as "undef".
                FileOpen(filecounter, "C:\Hexagon\FlexReport2\CSV_TaylorHobson.txt", OpenMode.Input)
                myUnit = LineInput(filecounter).Split("=")(1)
                myPrecision = LineInput(filecounter).Split("=")(1)
                myMeasurementCell = LineInput(filecounter).Split("=")(1)
                FileClose(filecounter)
            Catch ex As Exception
                FileClose(filecounter)
            End Try
            myDims.Inspections.Clear()
            ' The three values are passed to the loader as text, and the result is written as a
            ' DFQ file using the usual name and folder fallback.
            myDims.LoadCSVRGH("1", MyExcelSrcFile, myUnit, myPrecision, myMeasurementCell)
            myDims.CalcDev(0)
            myDims.CalcSL(0)
            myDims.CalcOOT(0)
            myDims.ASCIIGraph(0, AppSettings.GetSetting("ViewDecimals"))
            If AppSettings.GetSetting("UseAxesDictionary") Then myDims.ApplyDictionary(0, My.Application.Info.DirectoryPath & "\AxesDict.xml")
            If MyDFQName = "" Then MyDFQName = AppSettings.GetSetting("DFQName")
            If MyDFQPath = "" Then MyDFQPath = AppSettings.GetSetting("DFQPath")
            myDims.CreateDFQ(0, MyDFQPath, MyDFQName, CInt(AppSettings.GetSetting("DFQDecimalsOverride")), CInt(AppSettings.GetSetting("DFQCustomization")), CStr(AppSettings.GetSetting("DFQDateFormatSuffix")))
        End If
        '---------------------------------------------------
        If MyModule = "Manual" Then
            ' Manual opens the inspection plan dialog only; nothing is loaded or exported.
            Dim mfrmDFQInspectionPlan As New frmDFQInspectionPlan
            mfrmDFQInspectionPlan.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Clears the given manager and adds the full default list, returning True as an Object. It
    ''' only fills memory: main saves the result separately, and VerifySettings uses it on a
    ''' throwaway manager as the reference list of names.
    ''' </summary>
    Public Function ResetSettings(ByVal mAppSettings As clsSettingsManager) As Object
        mAppSettings.ClearSettings()
        mAppSettings.AddSetting("DFQPath", "C:\Q-DAS")
        mAppSettings.AddSetting("DFQName", "Output.dfq")
        mAppSettings.AddSetting("DFQDecimalsOverride", "3")
        mAppSettings.AddSetting("LoadLastDimensions", "True")
        mAppSettings.AddSetting("LastModuleImport", "0")
        mAppSettings.AddSetting("LastModuleExport", "0")
        mAppSettings.AddSetting("ViewDecimals", "3")
        mAppSettings.AddSetting("Excel01Decimals", "3")
        mAppSettings.AddSetting("Excel01LastSrs", "")
        mAppSettings.AddSetting("Excel01LastRules", "")
        mAppSettings.AddSetting("Excel01LastDst", "")
        mAppSettings.AddSetting("CurrentLang", "0")
        mAppSettings.AddSetting("DFQInspectionPlansPath", "C:\Q-DAS\InspectionPlans")
        mAppSettings.AddSetting("Excel02LastDst", "")
        mAppSettings.AddSetting("Excel02LastRules", "")
        mAppSettings.AddSetting("Text01LastDst", "")
        mAppSettings.AddSetting("Text01LastRules", "")
        ' Starting value of the run counter read in main; it becomes 1 on the first counted start.
        mAppSettings.AddSetting("CurrentL", "0")
        mAppSettings.AddSetting("IOFMQDSExportName", "c:\temp\Report.txt")
        mAppSettings.AddSetting("PCDGearProfileHelix", "c:\temp\GearProfileHelixLayout.it-IT.xml")
        mAppSettings.AddSetting("PCDGearAdjacentPitchRunout", "c:\temp\GearAdjacentPitchRunoutLayout.it-IT.xml")
        mAppSettings.AddSetting("PCDGearIndividualPitchRunout", "c:\temp\GearIndividualPitchRunoutLayout.it-IT.xml")
        mAppSettings.AddSetting("PCDGearDivider", "1000")
        mAppSettings.AddSetting("PCDSplitTPAndSize", "0")
        ' The three characteristic lists and the three header lists are each aligned by position.
        ' Characteristic column 3 pairs with "Name" and K2002. Header column 1 pairs with "Nome
        ' PDC" and K1001, and column 9 with "Seriale Strumento" and K0054. Empty K entries keep
        ' the positions aligned.
        mAppSettings.AddSetting("CalypsoChrColumns", "3|5|7|8|9|6|15")
        mAppSettings.AddSetting("CalypsoHdrTFNames", "Nome PDC|Seriale Strumento|Nome Pezzo|Numero Disegno|Numero Pezzo|Ordine di Lavoro|Fase|Quantità di lotto")
        mAppSettings.AddSetting("CalypsoHdrKFields", "K1001|K0054|K1002|K1041|K0014|K0053|K2003|K0055")
        mAppSettings.AddSetting("CalypsoHdrColumns", "1|9|20|21|36|39|87|88")
        mAppSettings.AddSetting("CalypsoChrTFNames", "Name|Axis|Nominal|UT|LT|Meas|Ref")
        mAppSettings.AddSetting("CalypsoChrKFields", "K2002||K2101|K2113|K2112|K2101|K2001")
        mAppSettings.AddSetting("CalypsoLastFile", "")
        mAppSettings.AddSetting("Text01OpenFile", "False")
        mAppSettings.AddSetting("DFQLastFilter", "")
        mAppSettings.AddSetting("DFQ_K_Fase", "K2003")
        ' The mode keys and their descriptions are ";"-separated and pair by position, so K2403
        ' goes with "Controllo primo pezzo".
        mAppSettings.AddSetting("DFQ_K_Modes", "K2403;K8502;K2093")
        mAppSettings.AddSetting("DFQ_K_ModesDescription", "Controllo primo pezzo;Benestare alla produzione;Bordo macchina")
        mAppSettings.AddSetting("DFQ_K_ModesString", "SI")
        mAppSettings.AddSetting("DFQ_LastLotSize", "10")
        mAppSettings.AddSetting("DFQ_LotSizes", "5;10;20;50")
        mAppSettings.AddSetting("SQL_ConnString", "sqlserver.example\SQLEXPRESS;Database=PIN;Trusted_Connection=true")
        mAppSettings.AddSetting("MetrologHdrLines", "")
        mAppSettings.AddSetting("MetrologHdrTFNames", "")
        mAppSettings.AddSetting("MetrologHdrKFields", "")
        mAppSettings.AddSetting("MetrologChrTFNames", "Name|Axis|Nominal|UT|LT|Meas|Ref")
        mAppSettings.AddSetting("MetrologChrKFields", "K2002||K2101|K2113|K2112|K2101|K2001")
        mAppSettings.AddSetting("MetrologChrColumns", "2|3|5|6|7|4|8")
        mAppSettings.AddSetting("MetrologDimsStartLIne", "2")
        mAppSettings.AddSetting("MetrologHdrDateTime", "")
        mAppSettings.AddSetting("MetrologChrStartLine", "1")
        mAppSettings.AddSetting("DFQCustomization", "0")
        mAppSettings.AddSetting("MetrologLastFile", "")
        mAppSettings.AddSetting("QDSLastFile", "c:\temp\Report.txt")
        ' Descriptors, names and K fields pair by position: A with "Denominazione" and K1001, B
        ' with "Produttore" and no K field, C with "No Disegno" and K0141, D with "No Serie" and
        ' K0014.
        mAppSettings.AddSetting("QDSTFDescriptors", "A|B|C|D|E|F|G|J|K|L|M|N|O|P|Q|R|S|T|c|d|e|k")
        mAppSettings.AddSetting("QDSTFNames", "Denominazione|Produttore|No Disegno|No Serie|Nota|No Particolare|Fornitore|Data forn.|Bolla|Quantità|No Campione|Campioni|Piano contr.|Dim. contr|Macchina|Utensile|Data prod.|Ora prod.|Ordine|Reparto|Operatore|Versione sw")
        mAppSettings.AddSetting("QDSTFKFields", "K1001||K0141|K0014||||||||||||||||||")
        mAppSettings.AddSetting("QDSDefaultFile", "c:\Temp\Report1.txt")
        ' A custom date-time format string, passed to CreateDFQ, that ends in milliseconds
        ' ("fff").
        mAppSettings.AddSetting("DFQDateFormatSuffix", "_yyyy_MM_dd_HHmmss_fff")
        mAppSettings.AddSetting("PCDMakeInvisibleOnImport", "False")
        mAppSettings.AddSetting("SQL_TFNames", "")
        mAppSettings.AddSetting("Text01Font", "Courier New")
        mAppSettings.AddSetting("Text01Size", "10")
        mAppSettings.AddSetting("Excel01PCDAxesTranslate", "False")
        mAppSettings.AddSetting("Excel02PCDAxesTranslate", "False")
        mAppSettings.AddSetting("Text01PCDAxesTranslate", "False")
        mAppSettings.AddSetting("DFQPCDAxesTranslate", "False")
        mAppSettings.AddSetting("SQLPCDAxesTranslate", "False")
        mAppSettings.AddSetting("XML01LastFile", "")
        mAppSettings.AddSetting("UseAxesDictionary", "False")
        mAppSettings.AddSetting("OGPTXTLastFile", "")
        mAppSettings.AddSetting("FLRLastFile", "")
        ' FLR legend and K list pair by position: "Description" with K1001, "Drawing" with K1002.
        mAppSettings.AddSetting("FLRTFLegend", "Description|Drawing||||||||||||||||||||||")
        mAppSettings.AddSetting("FLRTFLegendQDAS", "K1001|K1002||||||||||||||||||||||")
        mAppSettings.AddSetting("PCDDatumTypePattern", "0")
        mAppSettings.AddSetting("CNCSiemensLastFile", "")
        mAppSettings.AddSetting("FLRELastFile", "")
        mAppSettings.AddSetting("Excel02OpenFile", "False")
        mAppSettings.AddSetting("FLRKeepOnLoad", "False")
        mAppSettings.AddSetting("FLRKeyTF", "") 'cell number or textfield number
        ' Six import flags pair by position with the six K fields on the next line.
        mAppSettings.AddSetting("PCDGearTFImport", "1|1|1|1|1|1")
        mAppSettings.AddSetting("PCDGearTF", "K1001|K1002|K1041|K1014|K1081|K1114")
        mAppSettings.AddSetting("WebApiEndPoint", "http://inspection-server.example:5000/cmm/inspection")
        mAppSettings.AddSetting("WebApiKey", "Bearer <API_KEY>")
        mAppSettings.AddSetting("WebApiContentType", "application/json")
        mAppSettings.AddSetting("KlingelnbergLastFile", "")
        mAppSettings.AddSetting("KlingelnbergLegend", "Test #|GMS Machine|Shop order #|Customer|Part #|Serial #|Inspector|Date Time")
        ' Pairs by position with the eight-entry legend above: "Shop order #" with K0016, "Part #"
        ' with K1342, "Serial #" with K0014, "Date Time" with K1343.
        mAppSettings.AddSetting("KlingelnbergLegendQDAS", "||K0016||K1342|K0014||K1343")
        mAppSettings.AddSetting("MEALastFile", "")
        ' Both MEA lists start with an empty entry, so "Descrizione" pairs with K1002 in second
        ' place.
        mAppSettings.AddSetting("MEALegend", "|Descrizione|Matricola|Operatore")
        mAppSettings.AddSetting("MEALegendQDAS", "|K1002|K0053|K0014")
        mAppSettings.AddSetting("CSVRGHLastFile", "")
        mAppSettings.AddSetting("AnglesVisualization", "0")
        Return True
    End Function
    ''' <summary>
    ''' Builds a fresh default list and adds to AppSettings only the names it lacks, so values
    ''' already loaded are kept. The additions stay in memory until something later calls
    ''' SaveSettings.
    ''' </summary>
    Public Sub VerifySettings()
        Dim mySettings As New clsSettingsManager
        ResetSettings(mySettings)
        For Each val As clsSetting In mySettings.Settings.Settings
            If Not AppSettings.SettingExists(val.Name) Then
                AppSettings.AddSetting(val.Name, val.Value)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Repeats the lock check until the file is free or the user cancels. It returns True straight
    ''' away when the file is not locked.
    ''' </summary>
    Public Function VerifyLockedFile(ByVal DstFile As String) As Boolean
        Dim mIsLocked As Boolean = True
        Do While mIsLocked = True
            If frmMain.IsLocked(DstFile) = True Then
                ' OK on the MSG03 prompt re-checks the file; Cancel returns False, and the callers
                ' then end main.
                If MsgBox(myLang.GetV("MSG03"), MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then Return False
                mIsLocked = True
            Else
                mIsLocked = False
            End If
        Loop
        Return True
    End Function
    ''' <summary>
    ''' Replaces "." with decimalSeparator before IsNumeric. If that separator is ",", then "3.5" is
    ''' tested as "3,5".
    ''' </summary>
    Public Function StringIsNumeric(ByVal Str As String) As Boolean
        Return IsNumeric(Str.Replace(".", decimalSeparator))
    End Function
    ''' <summary>
    ''' Decides whether the program may run. A License.dat file decides alone when present;
    ''' otherwise the run count is compared with the trial limit. Every failing path shows a message
    ''' box before returning False.
    ''' </summary>
    Public Function LicenseCheck(ByVal runs As Long) As Boolean
        Debug.Print("Win32_LogicalDisk.DeviceID=""C:""")
        ' WMI returns the C: volume serial as hexadecimal text. Convert.ToUInt64 with base 16
        ' parses it ("1F" gives 31), and a 32-bit serial fits in a Long.
        Dim oDrv As ManagementObject = New ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")
        Dim sRet As String = oDrv.Properties("Volumeserialnumber").Value.ToString
        Dim ID As UInt64 = System.Convert.ToUInt64(sRet, 16)
        Dim IDDecimal = CLng(ID)
        '-------------------
        If System.IO.File.Exists(Application.StartupPath & "\License.dat") Then
            Try
                ' The first line of License.dat, up to the first carriage return, must equal a
                ' number derived from the serial with fixed arithmetic. The run count plays no
                ' part on this path.
                Dim checksum As Long = CLng(System.IO.File.ReadAllText(Application.StartupPath & "\License.dat").Split(CChar(vbCr))(0))
                Dim computedSerial As Long = (IDDecimal * 7 + 124578) / 17
                If computedSerial = checksum Then
                    Return True
                Else
                    MsgBox("License does not match this PC! Serial is : " & IDDecimal, MsgBoxStyle.Critical)
                    Return False
                End If
            Catch ex As Exception
                ' An unreadable file, or a first line that is not a number, is reported as a read
                ' error and fails the check.
                MsgBox("Error on reading license file!", MsgBoxStyle.Critical)
                Return False
            End Try
        Else
            ' Without a license file, counts 1 to 999 pass. From 1000 on the check fails and the
            ' serial is shown so the message can be copied.
            If runs < 1000 Then
                Return True
            Else
                MsgBox("Trials expired! Request license please. Serial is : " & IDDecimal & vbCrLf & vbCrLf & "(CTRL+C to copy this message)", MsgBoxStyle.Critical)
                Return False
            End If
        End If
        '----------------------------------------------------------------------
    End Function
    ''' <summary>
    ''' Same serial and license logic as LicenseCheck, but only reports the outcome, including the
    ''' customer name from the file or the trial usage.
    ''' </summary>
    Public Sub LicenseInfo(ByVal runs As Long)
        Dim oDrv As ManagementObject = New ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")
        Dim sRet As String = oDrv.Properties("Volumeserialnumber").Value.ToString
        Dim ID As UInt64 = System.Convert.ToUInt64(sRet, 16)
        Dim IDDecimal = CLng(ID)
        '-------------------
        If System.IO.File.Exists(Application.StartupPath & "\License.dat") Then
            Try
                Dim checksum As Long = CLng(System.IO.File.ReadAllText(Application.StartupPath & "\License.dat").Split(CChar(vbCr))(0))
                Dim customer As String = ""
                Try
                    ' The second line holds the customer name. Splitting on carriage return leaves
                    ' a leading line feed in CRLF files, which customer.Trim removes later.
                    customer = System.IO.File.ReadAllText(Application.StartupPath & "\License.dat").Split(CChar(vbCr))(1)
                Catch ex As Exception
                    ' A file with only one line lands here and uses a placeholder name.
                    customer = "(non customer name found)"
                End Try
                Dim computedSerial As Long = (IDDecimal * 7 + 124578) / 17
                If computedSerial = checksum Then
                    MsgBox("License for " & customer.Trim & " is valid!" & vbCrLf & vbCrLf & " Serial is : " & IDDecimal, MsgBoxStyle.Information)
                Else
                    MsgBox("License does not match this PC! Serial is : " & IDDecimal, MsgBoxStyle.Critical)
                End If
            Catch ex As Exception
                MsgBox("Error on reading license file!", MsgBoxStyle.Critical)
            End Try
        Else
            If runs < 1000 Then
                ' Trial usage is shown as a percentage of 1000 runs: 250 runs gives 25 %.
                MsgBox("Trial mode still active! Used percentage " & CInt(runs * 100 / 1000) & " %" & vbCrLf & "Serial for license request is : " & IDDecimal & vbCrLf & vbCrLf & "(CTRL+C to copy this message)", MsgBoxStyle.Critical)
            Else
                MsgBox("Trials expired! Request license please. Serial is : " & IDDecimal & vbCrLf & vbCrLf & "(CTRL+C to copy this message)", MsgBoxStyle.Critical)
            End If
        End If
        '----------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Reads the C: drive serial through the late-bound Scripting.FileSystemObject COM object and
    ''' returns it as an unsigned 32-bit value widened to Long.
    ''' </summary>
    Public Function GetDriveSerialNumber() As Long
        Dim fso As Object = CreateObject("Scripting.FileSystemObject")
        Dim drive As Object = fso.GetDrive("C:")
        Dim serialNumber As Long
        With drive
            If .IsReady Then
                serialNumber = .SerialNumber
            Else
                ' A drive that is not ready gives serial 0.
                serialNumber = &H0
            End If
        End With
        ' Taking the low four bytes reinterprets a negative signed serial as unsigned. A serial of
        ' -1 gives bytes FF FF FF FF, which become 4294967295.
        Dim bytes As Byte() = BitConverter.GetBytes(serialNumber)
        Dim serial As UInt32 = BitConverter.ToUInt32(bytes, 0)
        Return serial
    End Function

End Module
