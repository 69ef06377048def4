' Runs a folder monitor: a forms timer polls a source folder, hands each file matching the saved
' name pattern to an external converter through Shell, then moves the file to a move-to folder.
' The tick reads everything from AppSettings and never from the text boxes, so edits take effect
' only after the save button stores them. The IsListening setting, Y or N, is the on/off state
' shared by the start/stop button, Shown, the tick and MoveFailed. The combo box index is the mode
' number, so the item order in Load, the Case numbers in the tick and the defaults in the
' selection handler must stay aligned.
Imports System.Threading
Imports SettingsManager
Public Class frmMain
    ''' <summary>
    ''' The tick stops this timer before a batch of files and restarts it after the loop, so no new
    ''' tick rescans the folder mid-batch; every early exit from a batch leaves it stopped.
    ''' </summary>
    Public WithEvents timer1 As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Set to True only while Load restores the saved mode, so the selection handler keeps the
    ''' saved file pattern instead of writing the mode's default over it.
    ''' </summary>
    Public DisablePatternUpdate As Boolean

    ''' <summary>
    ''' Decides from the saved flag rather than the button caption, so the button and the tick stay
    ''' in agreement even after the tick has switched listening off.
    ''' </summary>
    Private Sub butStartStop_Click(sender As Object, e As EventArgs) Handles butStartStop.Click
        If AppSettings.GetSetting("IsListening") = "Y" Then
            AppSettings.SaveSetting("IsListening", "N")
            butStartStop.Text = "Start Listening"
            labStatus.Text = "Status : Off-line"
            timer1.Stop()
        Else
            AppSettings.SaveSetting("IsListening", "Y")
            butStartStop.Text = "Stop Listening"
            labStatus.Text = "Status : Listening"
            timer1.Start()
        End If
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim passwordDialog As New dlgPWD
        Dim rslt = passwordDialog.ShowDialog()
        ' Anything but OK on the password dialog closes the form.
        If rslt <> Windows.Forms.DialogResult.OK Then
            Me.Close()
        End If
        ' Three fixed entries are accepted; any other text shows an error and closes the form.
        If passwordDialog.TextBox1.Text <> "PASSWORD_1" Then
            If passwordDialog.TextBox1.Text <> "PASSWORD_2" Then
                If passwordDialog.TextBox1.Text <> "PASSWORD_3" Then
                    System.Windows.Forms.MessageBox.Show("Wrong Password", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Close()
                End If
            End If
        End If
        Me.Text = "FlexReport2 - File Monitor launched from " & My.Application.Info.DirectoryPath

        ' These boxes only display the stored values; the tick keeps using AppSettings directly.
        txtFolderSource.Text = AppSettings.GetSetting("FolderSource")
        txtFolderFNPattern.Text = AppSettings.GetSetting("FolderFNPattern")
        txtFolderMoveTo.Text = AppSettings.GetSetting("FolderMoveTo")
        txtCommandString.Text = AppSettings.GetSetting("CommandString")

        ' Item position is the mode number used by the tick's Select Case and the selection
        ' handler, so a new mode must be added at the end or all three places renumbered together.
        comboMonitorMode.Items.Add("Calypso (hdr+fet+chr)")
        comboMonitorMode.Items.Add("Metrolog (txt)")
        comboMonitorMode.Items.Add("XML Type 1 (xml)")
        comboMonitorMode.Items.Add("OGP PRT report")
        comboMonitorMode.Items.Add("Siemens CNC")
        comboMonitorMode.Items.Add("Klingelnberg CSV")
        comboMonitorMode.Items.Add("MEA file")
        comboMonitorMode.Items.Add("TaylorHobson CSV")
        ' Setting SelectedIndex raises SelectedIndexChanged; the guard keeps the loaded pattern,
        ' but the handler still replaces the command string box with the mode's default switch, so
        ' the value loaded into txtCommandString is overwritten here.
        DisablePatternUpdate = True
        ' The stored text is converted to an integer implicitly; a non-numeric value fails the
        ' conversion and a number outside 0 to 7 is rejected by the combo box.
        comboMonitorMode.SelectedIndex = AppSettings.GetSetting("MonitorMode")
        DisablePatternUpdate = False
    End Sub

    ''' <summary>
    ''' Copies every box into AppSettings and writes the settings file. This is the only place the
    ''' folder, pattern, command and mode edits reach the values the tick reads.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        AppSettings.SaveSetting("FolderSource", txtFolderSource.Text)
        AppSettings.SaveSetting("FolderFNPattern", txtFolderFNPattern.Text)
        AppSettings.SaveSetting("FolderMoveTo", txtFolderMoveTo.Text)
        AppSettings.SaveSetting("CommandString", txtCommandString.Text)
        ' Stored as the index number, for example 5, which the tick reads back with CInt.
        AppSettings.SaveSetting("MonitorMode", comboMonitorMode.SelectedIndex)

        ' The settings file is written next to the running executable, the same folder shown in
        ' the title bar.
        Dim fileName = My.Application.Info.DirectoryPath & "\" & "SettingsFileMonitor.xml"
        AppSettings.SaveSettings(fileName)
    End Sub

    ''' <summary>
    ''' Cancel leaves the box unchanged; a chosen folder reaches the tick only after Button1 saves
    ''' it.
    ''' </summary>
    Private Sub butFolderSource_Click(sender As Object, e As EventArgs) Handles butFolderSource.Click
        If FolderBrowserDialog1.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        txtFolderSource.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Same as the source picker, for the folder processed files are moved to.
    ''' </summary>
    Private Sub butFolderMoveTo_Click(sender As Object, e As EventArgs) Handles butFolderMoveTo.Click
        If FolderBrowserDialog1.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        txtFolderMoveTo.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        ' Every instance's timer ticks, so the saved listening state decides whether files go.
        If AppSettings.GetSetting("IsListening") <> "Y" Then Exit Sub
        ' Blinks the status label: each tick swaps Green and LightGreen, and any other starting
        ' color becomes Green.
        If Application.OpenForms().OfType(Of frmMain).Any Then
            Select Case labStatus.BackColor
                Case Color.Green
                    labStatus.BackColor = Color.LightGreen
                Case Color.LightGreen
                    labStatus.BackColor = Color.Green
                Case Else
                    labStatus.BackColor = Color.Green
            End Select

        End If
        ' A missing source folder switches listening off and stops the timer, so the next tick
        ' does not repeat the message state.
        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderSource")) = False Then
            AppSettings.SaveSetting("IsListening", "N")
            butStartStop.Text = "Start Listening"
            labStatus.Text = "Status : Off-line (Folder Source not found!)"
            timer1.Stop()
            Exit Sub
        End If
        ' The saved mode is read on each tick, so a mode saved with Button1 takes effect on the
        ' next pass.
        Select Case CInt(AppSettings.GetSetting("MonitorMode"))
            Case 0 ''    Calypso
                ' Only the top level of the source folder is searched, using the saved pattern;
                ' with the mode 0 default of *hdr.txt, a file named P1hdr.txt matches and its
                ' companions P1fet.txt and P1chr.txt do not.
                Dim list = My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("FolderSource"), FileIO.SearchOption.SearchTopLevelOnly, AppSettings.GetSetting("FolderFNPattern"))
                If list.Count > 0 Then
                    ' Stopping here means a failure exit below leaves the timer stopped, and only
                    ' a completed loop restarts it.
                    timer1.Stop()
                    ' Blocks the UI thread for 200 ms once per batch, before the first file is
                    ' handed to the converter.
                    Thread.Sleep(200)
                    For Each el In list
                        ' The saved switch and the quoted file path are appended to the fixed
                        ' converter path; for a file C:\in\P1hdr.txt the command ends with the
                        ' switch and then /SRC="C:\in\P1hdr.txt".
                        Dim sCommand As String = "C:\hexagon\FlexReport2\flexreport2.exe " & AppSettings.GetSetting("CommandString") & " /SRC=" & """" & el & """"
                        ' Waits up to 5000 ms for the converter to exit; its return value is
                        ' ignored, so after the timeout the code goes on and moves the file either
                        ' way.
                        Shell(sCommand, AppWinStyle.NormalNoFocus, True, 5000)
                        ' The move-to folder is checked again for each file, so one deleted
                        ' mid-batch stops the batch at the next file.
                        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderMoveTo")) Then
                            '   move file
                            Try
                                ' Overwrite is True, so a file of the same name already in the
                                ' move-to folder is replaced. On failure MoveFailed switches
                                ' listening off and the batch ends with the timer stopped.
                                My.Computer.FileSystem.MoveFile(el, AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(el), True)
                            Catch ex As Exception
                                MoveFailed(el, ex)
                                Exit Sub
                            End Try
                            Try
                                ' Companion names are built by a case-insensitive replace, so
                                ' P1HDR.TXT also yields P1fet.txt. A missing or locked companion
                                ' is ignored, and the loop goes on.
                                My.Computer.FileSystem.MoveFile(Strings.Replace(el, "hdr.txt", "fet.txt", Compare:=CompareMethod.Text), AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(Strings.Replace(el, "hdr.txt", "fet.txt", Compare:=CompareMethod.Text)), True)
                            Catch ex As Exception

                            End Try
                            Try
                                My.Computer.FileSystem.MoveFile(Strings.Replace(el, "hdr.txt", "chr.txt", Compare:=CompareMethod.Text), AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(Strings.Replace(el, "hdr.txt", "chr.txt", Compare:=CompareMethod.Text)), True)
                            Catch ex As Exception

                            End Try
                        Else
                            ' The converter has already run on this file, but the file stays in
                            ' the source folder. The timer is already stopped, so only the flag
                            ' and the labels are reset.
                            MsgBox("Move to folder does not exists: " & AppSettings.GetSetting("FolderMoveTo"), MsgBoxStyle.Critical)
                            AppSettings.SaveSetting("IsListening", "N")
                            butStartStop.Text = "Start Listening"
                            labStatus.Text = "Status : Off-line (Move To folder not found!)"
                            Exit Sub
                        End If

                    Next
                    ' Reached only when every file in the list was converted and moved.
                    timer1.Start()
                End If
            ' Modes 1 to 7 repeat mode 0 without the companion-file moves. Each matched file is
            ' converted and moved on its own, and only mode 5 adds a per-file confirmation.
            Case 1 ''    Metrolog
                Dim list = My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("FolderSource"), FileIO.SearchOption.SearchTopLevelOnly, AppSettings.GetSetting("FolderFNPattern"))
                If list.Count > 0 Then
                    timer1.Stop()
                    Thread.Sleep(200)
                    For Each el In list
                        Dim sCommand As String = "C:\hexagon\FlexReport2\flexreport2.exe " & AppSettings.GetSetting("CommandString") & " /SRC=" & """" & el & """"
                        Shell(sCommand, AppWinStyle.NormalNoFocus, True, 5000)
                        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderMoveTo")) Then
                            '   move file
                            Try
                                My.Computer.FileSystem.MoveFile(el, AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(el), True)
                            Catch ex As Exception
                                MoveFailed(el, ex)
                                Exit Sub
                            End Try


                        Else
                            MsgBox("Move to folder does not exists: " & AppSettings.GetSetting("FolderMoveTo"), MsgBoxStyle.Critical)
                            AppSettings.SaveSetting("IsListening", "N")
                            butStartStop.Text = "Start Listening"
                            labStatus.Text = "Status : Off-line (Move To folder not found!)"
                            Exit Sub
                        End If

                    Next
                    timer1.Start()
                End If
            ' Same flow as mode 1, with the mode 2 pattern and switch taken from settings.
            Case 2 '     XML Type 1 (xml)
                Dim list = My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("FolderSource"), FileIO.SearchOption.SearchTopLevelOnly, AppSettings.GetSetting("FolderFNPattern"))
                If list.Count > 0 Then
                    timer1.Stop()
                    Thread.Sleep(200)
                    For Each el In list
                        Dim sCommand As String = "C:\hexagon\FlexReport2\flexreport2.exe " & AppSettings.GetSetting("CommandString") & " /SRC=" & """" & el & """"
                        Shell(sCommand, AppWinStyle.NormalNoFocus, True, 5000)
                        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderMoveTo")) Then
                            '   move file
                            Try
                                My.Computer.FileSystem.MoveFile(el, AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(el), True)
                            Catch ex As Exception
                                MoveFailed(el, ex)
                                Exit Sub
                            End Try


                        Else
                            MsgBox("Move to folder does not exists: " & AppSettings.GetSetting("FolderMoveTo"), MsgBoxStyle.Critical)
                            AppSettings.SaveSetting("IsListening", "N")
                            butStartStop.Text = "Start Listening"
                            labStatus.Text = "Status : Off-line (Move To folder not found!)"
                            Exit Sub
                        End If

                    Next
                    timer1.Start()
                End If
            ' Same flow as mode 1; the saved pattern decides which files are picked up.
            Case 3 ' OGP PRT report
                Dim list = My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("FolderSource"), FileIO.SearchOption.SearchTopLevelOnly, AppSettings.GetSetting("FolderFNPattern"))
                If list.Count > 0 Then
                    timer1.Stop()
                    Thread.Sleep(200)
                    For Each el In list
                        Dim sCommand As String = "C:\hexagon\FlexReport2\flexreport2.exe " & AppSettings.GetSetting("CommandString") & " /SRC=" & """" & el & """"
                        Shell(sCommand, AppWinStyle.NormalNoFocus, True, 5000)
                        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderMoveTo")) Then
                            '   move file
                            Try
                                My.Computer.FileSystem.MoveFile(el, AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(el), True)
                            Catch ex As Exception
                                MoveFailed(el, ex)
                                Exit Sub
                            End Try


                        Else
                            MsgBox("Move to folder does not exists: " & AppSettings.GetSetting("FolderMoveTo"), MsgBoxStyle.Critical)
                            AppSettings.SaveSetting("IsListening", "N")
                            butStartStop.Text = "Start Listening"
                            labStatus.Text = "Status : Off-line (Move To folder not found!)"
                            Exit Sub
                        End If

                    Next
                    timer1.Start()
                End If
            ' Same flow as mode 1. Its default pattern *.txt equals mode 1's, so the saved command
            ' string is what tells them apart.
            Case 4 ' Siemens
                Dim list = My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("FolderSource"), FileIO.SearchOption.SearchTopLevelOnly, AppSettings.GetSetting("FolderFNPattern"))
                If list.Count > 0 Then
                    timer1.Stop()
                    Thread.Sleep(200)
                    For Each el In list
                        Dim sCommand As String = "C:\hexagon\FlexReport2\flexreport2.exe " & AppSettings.GetSetting("CommandString") & " /SRC=" & """" & el & """"
                        Shell(sCommand, AppWinStyle.NormalNoFocus, True, 5000)
                        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderMoveTo")) Then
                            '   move file
                            Try
                                My.Computer.FileSystem.MoveFile(el, AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(el), True)
                            Catch ex As Exception
                                MoveFailed(el, ex)
                                Exit Sub
                            End Try


                        Else
                            MsgBox("Move to folder does not exists: " & AppSettings.GetSetting("FolderMoveTo"), MsgBoxStyle.Critical)
                            AppSettings.SaveSetting("IsListening", "N")
                            butStartStop.Text = "Start Listening"
                            labStatus.Text = "Status : Off-line (Move To folder not found!)"
                            Exit Sub
                        End If

                    Next
                    timer1.Start()
                End If
            ' Same flow as mode 1, plus a confirmation per file when the scan found more than one.
            Case 5  ''' Klingelnberg CSV
                Dim list = My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("FolderSource"), FileIO.SearchOption.SearchTopLevelOnly, AppSettings.GetSetting("FolderFNPattern"))
                If list.Count > 0 Then
                    timer1.Stop()
                    Thread.Sleep(200)
                    For Each el In list
                        ' Asked for each file, so for a scan with 3 files the user confirms up to
                        ' 3 times. Cancel runs End, which ends the whole application at once and
                        ' leaves the files not yet converted in the source folder.
                        If list.Count > 1 Then
                            If MessageBox.Show("Sono stati Trovati " & list.Count & " file" & vbCrLf & "Ora si sta per convertire " & el & vbCrLf & "Proseguire? (Annulla per interromepre)",
                                               "Info", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                                End
                            End If
                        End If
                        Dim sCommand As String = "C:\hexagon\FlexReport2\flexreport2.exe " & AppSettings.GetSetting("CommandString") & " /SRC=" & """" & el & """"
                        Shell(sCommand, AppWinStyle.NormalNoFocus, True, 5000)
                        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderMoveTo")) Then
                            '   move file
                            Try
                                My.Computer.FileSystem.MoveFile(el, AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(el), True)
                            Catch ex As Exception
                                MoveFailed(el, ex)
                                Exit Sub
                            End Try


                        Else
                            MsgBox("Move to folder does not exists: " & AppSettings.GetSetting("FolderMoveTo"), MsgBoxStyle.Critical)
                            AppSettings.SaveSetting("IsListening", "N")
                            butStartStop.Text = "Start Listening"
                            labStatus.Text = "Status : Off-line (Move To folder not found!)"
                            Exit Sub
                        End If

                    Next
                    timer1.Start()
                End If
            ' Same flow as mode 1, with the mode 6 pattern and switch from settings.
            Case 6  ' MEA file
                Dim list = My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("FolderSource"), FileIO.SearchOption.SearchTopLevelOnly, AppSettings.GetSetting("FolderFNPattern"))
                If list.Count > 0 Then
                    timer1.Stop()
                    Thread.Sleep(200)
                    For Each el In list
                        Dim sCommand As String = "C:\hexagon\FlexReport2\flexreport2.exe " & AppSettings.GetSetting("CommandString") & " /SRC=" & """" & el & """"
                        Shell(sCommand, AppWinStyle.NormalNoFocus, True, 5000)
                        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderMoveTo")) Then
                            '   move file
                            Try
                                My.Computer.FileSystem.MoveFile(el, AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(el), True)
                            Catch ex As Exception
                                MoveFailed(el, ex)
                                Exit Sub
                            End Try


                        Else
                            MsgBox("Move to folder does not exists: " & AppSettings.GetSetting("FolderMoveTo"), MsgBoxStyle.Critical)
                            AppSettings.SaveSetting("IsListening", "N")
                            butStartStop.Text = "Start Listening"
                            labStatus.Text = "Status : Off-line (Move To folder not found!)"
                            Exit Sub
                        End If

                    Next
                    timer1.Start()
                End If
            ' Same flow as mode 1. Its default pattern *.csv equals mode 5's, but there is no
            ' confirmation prompt.
            Case 7 ' TaylorHobson CSV
                Dim list = My.Computer.FileSystem.GetFiles(AppSettings.GetSetting("FolderSource"), FileIO.SearchOption.SearchTopLevelOnly, AppSettings.GetSetting("FolderFNPattern"))
                If list.Count > 0 Then
                    timer1.Stop()
                    Thread.Sleep(200)
                    For Each el In list
                        Dim sCommand As String = "C:\hexagon\FlexReport2\flexreport2.exe " & AppSettings.GetSetting("CommandString") & " /SRC=" & """" & el & """"
                        Shell(sCommand, AppWinStyle.NormalNoFocus, True, 5000)
                        If My.Computer.FileSystem.DirectoryExists(AppSettings.GetSetting("FolderMoveTo")) Then
                            '   move file
                            Try
                                My.Computer.FileSystem.MoveFile(el, AppSettings.GetSetting("FolderMoveTo") & "\" & My.Computer.FileSystem.GetName(el), True)
                            Catch ex As Exception
                                MoveFailed(el, ex)
                                Exit Sub
                            End Try


                        Else
                            MsgBox("Move to folder does not exists: " & AppSettings.GetSetting("FolderMoveTo"), MsgBoxStyle.Critical)
                            AppSettings.SaveSetting("IsListening", "N")
                            butStartStop.Text = "Start Listening"
                            labStatus.Text = "Status : Off-line (Move To folder not found!)"
                            Exit Sub
                        End If

                    Next
                    timer1.Start()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' A file left in the source folder would be handed to the converter again on every pass, so
    ''' a failed move is shown and listening stops, as for a missing move-to folder.
    ''' </summary>
    Private Sub MoveFailed(file As String, ex As Exception)
        ' Does not stop the timer itself; every caller has already stopped it before its loop, and
        ' the caller exits right after this returns.
        MsgBox("Move failed: " & file & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        AppSettings.SaveSetting("IsListening", "N")
        butStartStop.Text = "Start Listening"
        labStatus.Text = "Status : Off-line (Move failed!)"
    End Sub

    ''' <summary>
    ''' Brings the button, label and timer in line with the saved flag once the form is visible, so
    ''' listening resumes if it was on when settings were last written.
    ''' </summary>
    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If AppSettings.GetSetting("IsListening") = "Y" Then
            ' Writing the flag back turns any value other than Y into N, so later checks only ever
            ' see Y or N.
            AppSettings.SaveSetting("IsListening", "Y")
            butStartStop.Text = "Stop Listening"
            labStatus.Text = "Status : Listening"
            timer1.Start()
        Else
            AppSettings.SaveSetting("IsListening", "N")
            butStartStop.Text = "Start Listening"
            labStatus.Text = "Status : Off-line"
            timer1.Stop()
        End If
        ' Forces a repaint and processes pending messages so the restored status appears before
        ' the first tick.
        Me.Invalidate()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sets the command switch and the file pattern defaults for the chosen mode; the user can
    ''' still edit both before saving.
    ''' </summary>
    Private Sub comboMonitorMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboMonitorMode.SelectedIndexChanged
        ' For example, choosing index 0 gives /Calypso->DFQ and *hdr.txt. The tick's
        ' companion-file logic for mode 0 relies on matched names containing hdr.txt.
        If sender.SelectedIndex = 0 Then
            txtCommandString.Text = "/Calypso->DFQ"
            If DisablePatternUpdate = False Then txtFolderFNPattern.Text = "*hdr.txt"
        End If
        If sender.SelectedIndex = 1 Then
            txtCommandString.Text = "/MTR->DFQ"
            ' Only the pattern is protected by DisablePatternUpdate; the command string is always
            ' replaced, including during Load.
            If DisablePatternUpdate = False Then txtFolderFNPattern.Text = "*.txt"
        End If
        If sender.SelectedIndex = 2 Then
            txtCommandString.Text = "/XML01->DFQ"
            If DisablePatternUpdate = False Then txtFolderFNPattern.Text = "*.xml"
        End If
        If sender.SelectedIndex = 3 Then
            txtCommandString.Text = "/PRT->DFQ"
            If DisablePatternUpdate = False Then txtFolderFNPattern.Text = "*.prt"
        End If
        If sender.SelectedIndex = 4 Then
            txtCommandString.Text = "/CNCSiemens->DFQ"
            If DisablePatternUpdate = False Then txtFolderFNPattern.Text = "*.txt"
        End If
        ' Index 5 shares *.csv with index 7, so switching between them changes only the command
        ' string.
        If sender.SelectedIndex = 5 Then
            txtCommandString.Text = "/Klingelnberg->DFQ"
            If DisablePatternUpdate = False Then txtFolderFNPattern.Text = "*.csv"
        End If
        If sender.SelectedIndex = 6 Then
            txtCommandString.Text = "/MEA->DFQ"
            If DisablePatternUpdate = False Then txtFolderFNPattern.Text = "*.mea"
        End If
        ' An index outside 0 to 7, including -1 when nothing is selected, matches no branch and
        ' leaves both boxes as they are.
        If sender.SelectedIndex = 7 Then
            txtCommandString.Text = "/CSVTaylorHobson->DFQ"
            If DisablePatternUpdate = False Then txtFolderFNPattern.Text = "*.csv"
        End If
    End Sub
End Class
