Imports System.Diagnostics
Imports System.Reflection
Imports System.Xml.Serialization

''' <summary>
''' Runs the converter's modMain.main in this process, as its start does, on files the tests
''' write: Settings.xml in the program's folder and the exchange file where the code reads it
''' (c:\Hexagon\FlexReport2\flexreport2.txt, in the install folder laid out as run.sh does).
''' Message boxes are closed and their texts kept; the main window is handed to a check and closed.
''' </summary>
Public Module TestSupport
    Public ReadOnly AppDir As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
    Public Const ExchangeFile As String = "c:\Hexagon\FlexReport2\flexreport2.txt"
    Public Messages As New List(Of String)

    Public Const Exchange As String =
        "#TRACEFIELDS" & vbCrLf &
        "K1001;Part;SHAFT-01" & vbCrLf &
        "K1002;Drawing;DRW-7" & vbCrLf &
        "#DIMENSIONS" & vbCrLf &
        "DIAM1;D;DIAMETER;10;0.05;0;-0.05;10.012;1;0;0;;1;0;0" & vbCrLf &
        "POS1;TP;POSITION;0;0.1;0;-99999;0.137;2;0;0;;1;0;0" & vbCrLf

    ''' <summary>Fresh settings (the code's defaults plus the given ones), no inspections loaded,
    ''' the exchange file written and a new output folder, which is returned.</summary>
    Public Function Prepare(ByVal exchangeText As String, ParamArray settings() As String) As String
        Messages.Clear()
        modMain.ResetSettings(modMain.AppSettings)
        For i As Integer = 0 To settings.Length - 1 Step 2
            modMain.AppSettings.SaveSetting(settings(i), settings(i + 1))
        Next
        modMain.AppSettings.SaveSettings()
        modMain.myDims.Inspections.Clear()
        LayOutInstallFolder()
        File.WriteAllText("c:/Hexagon/FlexReport2/flexreport2.txt", exchangeText)
        Dim outDir As String = Path.Combine(Path.GetTempPath(), "fr2test_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(outDir)
        Return outDir
    End Function

    Private LaidOut As Boolean

    ''' <summary>Once a run, lays out the install folder in the working folder as run.sh does for a
    ''' user, after removing what earlier runs left: one real folder C:/Hexagon/FlexReport2, and a
    ''' link relative to the working folder for each other spelling of it and for each name with
    ''' backslashes of a file in it that the code checks (File.Exists takes such a name as one
    ''' file). So every spelling reaches the same file, and deleting the file removes it for all.</summary>
    Public Sub LayOutInstallFolder()
        If LaidOut Then Exit Sub
        LaidOut = True
        Process.Start("rm", "-rf C: c:").WaitForExit()
        Directory.CreateDirectory("C:/Hexagon/FlexReport2")
        For Each link As String In {"C: c:", "Hexagon C:/hexagon", "Hexagon C:/AppVendor", "Hexagon C:/appvendor", "Hexagon C:/Example",
                                    "FlexReport2 C:/Hexagon/Flexreport2", "FlexReport2 C:/Hexagon/flexreport2",
                                    "C:/Hexagon/FlexReport2/Klingelnberg_ref.txt ""C:\Hexagon\Flexreport2\Klingelnberg_ref.txt"""}
            Process.Start("ln", "-sfn " & link).WaitForExit()
        Next
        For Each name As String In {ExchangeFile, "c:\AppVendor\FlexReport2\flexreport2.txt", "c:\Example\FlexReport2\flexreport2.txt"}
            Process.Start("ln", "-sfn C:/Hexagon/FlexReport2/flexreport2.txt """ & name & """").WaitForExit()
        Next
    End Sub

    ''' <summary>Calls modMain.main(args); the main window, when it opens, goes to onMain.</summary>
    Public Sub RunMain(ByVal args() As String, Optional ByVal onMain As Action(Of frmMain) = Nothing)
        Dim t As Timer = Nothing
        t = MessageBoxCloser(Sub(f)
                                 If TypeOf f Is frmMain AndAlso f.Visible Then
                                     t.Stop()
                                     If onMain IsNot Nothing Then onMain(CType(f, frmMain))
                                     f.Close()
                                     t.Start()
                                 End If
                             End Sub)
        Try
            modMain.main(args)
        Finally
            t.Dispose()
        End Try
    End Sub

    ''' <summary>Starts a timer that closes each message box that shows, keeping its text in
    ''' Messages, and hands every other open form to onForm; dispose it when done.</summary>
    Public Function MessageBoxCloser(Optional ByVal onForm As Action(Of Form) = Nothing) As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                    If f.GetType.Name.Contains("MessageBox") Then
                        Messages.Add(MessageText(f))
                        f.Close()
                    ElseIf onForm IsNot Nothing Then
                        onForm(f)
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function

    Public Function MessageText(ByVal f As Form) As String
        For Each fi As FieldInfo In f.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower.Contains("text") Then
                Dim s As String = CStr(fi.GetValue(f))
                If s <> "" Then Return s
            End If
        Next
        Return f.Text
    End Function

    ''' <summary>Writes Inspections.xml in the program's folder from an exchange file, through the
    ''' library's loader, as the main window saves it.</summary>
    Public Sub WriteInspectionsXml(ByVal exchangeText As String)
        Dim src As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".txt")
        File.WriteAllText(src, exchangeText)
        Dim d As New clsInspections
        d.LoadInspectionFromTXT(src, "1", 3, "", 0)
        Using w As New StreamWriter(Path.Combine(AppDir, "Inspections.xml"))
            Call New XmlSerializer(GetType(clsInspections)).Serialize(w, d)
        End Using
    End Sub
End Module
