''' <summary>
''' The folder monitor: a tick hands each file found to the converter's command and moves it; the
''' settings window saves what the tick reads.
''' </summary>
Public Class MonitorTests

    ''' <summary>
    ''' A Calypso header dropped into the source folder is handed to the program at the converter's
    ''' fixed path as /SRC="file" after the command string, then moved with its fet and chr
    ''' companions (mode 0); a file off the pattern stays. The shell at that path writes down the
    ''' argument it got.
    ''' </summary>
    <Fact>
    Public Sub DroppedFileIsHandedToConverterAndMoved()
        Dim work = NewWorkFolder()
        LayOutConverterPath(work)
        Dim src = Path.Combine(work, "in"), dst = Path.Combine(work, "done")
        Directory.CreateDirectory(src)
        Directory.CreateDirectory(dst)
        For Each k In {"hdr", "fet", "chr"}
            File.WriteAllText(Path.Combine(src, "P1_" & k & ".txt"), k)
        Next
        File.WriteAllText(Path.Combine(src, "P2.dat"), "x")
        SetSettings(work, src, "*hdr.txt", dst, "-c ""echo $0 > handed.txt""", 0)

        Using form As New frmMain
            Tick(form)
        End Using

        Assert.Equal("/SRC=" & Path.Combine(src, "P1_hdr.txt"), File.ReadAllText(Path.Combine(work, "handed.txt")).Trim())
        Assert.Equal({"P2.dat"}, Directory.GetFiles(src).Select(AddressOf Path.GetFileName))
        Assert.Equal({"P1_chr.txt", "P1_fet.txt", "P1_hdr.txt"}, Directory.GetFiles(dst).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
    End Sub

    ''' <summary>
    ''' With the move-to folder missing, or a file that cannot be moved there (a folder of its
    ''' name is in the way), the tick tells so in a message box, leaves the file in place, stops
    ''' polling and saves the off-line state.
    ''' </summary>
    <Fact>
    Public Sub MissingMoveToFolderTakesMonitorOffLine()
        Dim work = NewWorkFolder()
        LayOutConverterPath(work)
        Dim src = Path.Combine(work, "in")
        Directory.CreateDirectory(src)
        File.WriteAllText(Path.Combine(src, "a.txt"), "x")
        Directory.CreateDirectory(Path.Combine(work, "done", "a.txt"))
        For Each c In {({"missing", "Move To folder not found!"}), ({"done", "Move failed!"})}
            SetSettings(work, src, "*.txt", Path.Combine(work, c(0)), "-c true", 1)

            Using closer = MessageBoxCloser()
                Using form As New frmMain
                    form.timer1.Start()
                    Tick(form)
                    Assert.False(form.timer1.Enabled)
                    Assert.Equal("Status : Off-line (" & c(1) & ")", form.labStatus.Text)
                End Using
            End Using

            Assert.Equal(1, MessageBoxes)
            Assert.True(File.Exists(Path.Combine(src, "a.txt")))
            Dim saved As New clsSettingsManager
            saved.LoadSettings(Path.Combine(work, "SettingsFileMonitor.xml"))
            Assert.Equal("N", saved.GetSetting("IsListening"))
        Next
    End Sub

    ''' <summary>
    ''' Off-line (Stop Listening saved IsListening = N), a tick of any instance's timer leaves the
    ''' file in the source folder and hands nothing over.
    ''' </summary>
    <Fact>
    Public Sub OffLineTickHandsNothingOver()
        Dim work = NewWorkFolder()
        LayOutConverterPath(work)
        Dim src = Path.Combine(work, "in")
        Directory.CreateDirectory(src)
        File.WriteAllText(Path.Combine(src, "a.txt"), "x")
        SetSettings(work, src, "*.txt", work, "-c ""echo $0 > handed.txt""", 4)
        AppSettings.SaveSetting("IsListening", "N")

        Using form As New frmMain
            Tick(form)
        End Using

        Assert.True(File.Exists(Path.Combine(src, "a.txt")))
        Assert.False(File.Exists(Path.Combine(work, "handed.txt")))
    End Sub

    ''' <summary>
    ''' Behind the password, the window's Save Settings writes folders, pattern, command and mode to
    ''' SettingsFileMonitor.xml in the program's folder, and the start-up load reads them back.
    ''' </summary>
    <Fact>
    Public Sub SettingsSavedInWindowReachFileAndLoadAgain()
        Dim work = NewWorkFolder()
        SetSettings(work, "c:\temp", "*.abc", "c:\temp\backup", "/Calypso->DFQ", 0)
        AppSettings.AddSetting("IsListening", "N")
        Dim file = Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "SettingsFileMonitor.xml")

        Using closer = MessageBoxCloser(Sub(f)
                                            Dim d = TryCast(f, dlgPWD)
                                            If d IsNot Nothing Then d.TextBox1.Text = "PASSWORD_2" : d.OK_Button.PerformClick()
                                        End Sub)
            Using form As New frmMain
                form.Show()
                form.txtFolderSource.Text = Path.Combine(work, "in")
                form.comboMonitorMode.SelectedIndex = 2
                form.txtFolderMoveTo.Text = Path.Combine(work, "done")
                form.Button1.PerformClick()
            End Using
        End Using

        AppSettings.ClearSettings()
        AppSettings.LoadSettings(file)
        VerifySettings()
        IO.File.Delete(file)
        Assert.Equal(Path.Combine(work, "in"), AppSettings.GetSetting("FolderSource"))
        Assert.Equal("*.xml", AppSettings.GetSetting("FolderFNPattern"))
        Assert.Equal(Path.Combine(work, "done"), AppSettings.GetSetting("FolderMoveTo"))
        Assert.Equal("/XML01->DFQ", AppSettings.GetSetting("CommandString"))
        Assert.Equal("2", AppSettings.GetSetting("MonitorMode"))
    End Sub
End Class
