''' <summary>
''' Helpers of the folder monitor tests: a working folder, the monitor's settings, its timer tick
''' and closing the modal boxes it shows.
''' </summary>
Public Module TestSupport
    ''' <summary>
    ''' Makes a new empty folder and makes it the current one, where Shell looks up the converter.
    ''' </summary>
    Public Function NewWorkFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dfqtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Lays out the converter's fixed path C:\hexagon\FlexReport2\flexreport2.exe in the working
    ''' folder, as Shell finds it under Mono, as links to the shell /bin/sh: the CommandString then
    ''' tells the shell what to do with the arguments the monitor passes.
    ''' </summary>
    Public Sub LayOutConverterPath(folder As String)
        Directory.CreateDirectory(Path.Combine(folder, "C:/hexagon/FlexReport2"))
        For Each name In {"C:/hexagon/FlexReport2/flexreport2.exe", "C:\hexagon\FlexReport2\flexreport2.exe"}
            Dim p = Process.Start(New ProcessStartInfo("ln", "-s /bin/sh '" & name & "'") With {.WorkingDirectory = folder, .UseShellExecute = False})
            p.WaitForExit()
        Next
    End Sub

    ''' <summary>
    ''' Sets the monitor's settings (modLaunch.AppSettings) as the settings window saves them, in the
    ''' file SettingsFileMonitor.xml of the given folder.
    ''' </summary>
    Public Sub SetSettings(folder As String, source As String, pattern As String, moveTo As String, command As String, mode As Integer)
        ResetSettings(AppSettings)
        AppSettings.AddSetting("FolderSource", source)
        AppSettings.AddSetting("FolderFNPattern", pattern)
        AppSettings.AddSetting("FolderMoveTo", moveTo)
        AppSettings.AddSetting("CommandString", command)
        AppSettings.AddSetting("MonitorMode", mode)
        AppSettings.SaveSettings(Path.Combine(folder, "SettingsFileMonitor.xml"))
    End Sub

    ''' <summary>
    ''' One tick of the form's polling timer, through its handler.
    ''' </summary>
    Public Sub Tick(form As frmMain)
        GetType(frmMain).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form.timer1, EventArgs.Empty})
    End Sub

    Public MessageBoxes As Integer

    ''' <summary>
    ''' Starts a WinForms timer that closes each message box that opens, counting them in
    ''' MessageBoxes (set to 0 first), and hands any other modal form to onModal; dispose it when
    ''' done.
    ''' </summary>
    Public Function MessageBoxCloser(Optional onModal As Action(Of Form) = Nothing) As Timer
        MessageBoxes = 0
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       MessageBoxes += 1
                                       f.Close()
                                   ElseIf f.Modal AndAlso onModal IsNot Nothing Then
                                       onModal(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function
End Module
