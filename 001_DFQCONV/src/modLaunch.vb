' Startup entry point: it quits if another copy is already running, then loads the settings file
' beside the executable or creates it from defaults. It fills in missing keys, starts the main
' form's one-second timer and runs the application context.
Imports System.IO
Imports SettingsManager
Module modLaunch
	Public AppSettings As New clsSettingsManager


	Sub Main()
		Dim NN As Integer = 0
		For Each p As Process In Process.GetProcesses
			Try
				If InStr(UCase(p.ProcessName), "FLEXREPORT2_FILEMONITOR") > 0 Then
					NN += 1
				End If
			Catch ex As InvalidOperationException
				' A process that ended while the list was read is not a running copy.
			End Try
		Next
		' This process is counted too, so two matches mean another copy is already running.
		If NN >= 2 Then Exit Sub

		If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\SettingsFileMonitor.xml") Then
			MsgBox("Settings file missing. Resetting to defaults!", MsgBoxStyle.Information)
			' The defaults are saved so that the next start takes the load path.
			ResetSettings(AppSettings)
			Try
				AppSettings.SaveSettings(My.Application.Info.DirectoryPath & "\SettingsFileMonitor.xml")
			Catch ex As Exception
				MsgBox("Failing to save settings : " & ex.Message, MsgBoxStyle.Critical)
			End Try
		Else
			Try
				AppSettings.LoadSettings(My.Application.Info.DirectoryPath & "\SettingsFileMonitor.xml")
				VerifySettings()
			Catch ex As Exception
				MsgBox("Failing to load settings : " & ex.Message, MsgBoxStyle.Critical)
				' A failed load stops startup, but a failed save above still runs with defaults.
				Exit Sub
			End Try
		End If

		frmMain.timer1.Interval = 1000
		frmMain.timer1.Start()

		Application.EnableVisualStyles()

		Application.Run(New AppContext)
	End Sub

	Public Function ResetSettings(mAppSettings As clsSettingsManager)
		mAppSettings.ClearSettings()

		mAppSettings.AddSetting("IsListening", "Y")
		mAppSettings.AddSetting("FolderSource", "c:\temp")
		mAppSettings.AddSetting("FolderFNPattern", "*.abc")
		mAppSettings.AddSetting("FolderMoveTo", "c:\temp\backup")
		mAppSettings.AddSetting("CommandString", "/Calypso->DFQ")
		mAppSettings.AddSetting("MonitorMode", "0")
		Return True
	End Function

	Public Sub VerifySettings()
		Dim tm As New clsSettingsManager
		ResetSettings(tm)  'create default settings

		' Loaded values are kept; only absent names are added, so older settings files gain new
		' keys.
		For Each sett As clsSetting In tm.Settings.Settings 'add new needed settings 
			If Not AppSettings.SettingExists(sett.Name) Then
				AppSettings.AddSetting(sett.Name, sett.Value)
			End If
		Next
	End Sub

End Module
