' Shows the main form modally, one at a time, and quits the application when it closes with Abort.
Imports System.Windows.Forms

Module modOther
	Private PF As frmMain

	Sub ExitApplication()
		Application.Exit()
	End Sub

	Sub ShowDialog()
		If PF IsNot Nothing Then
			If Not PF.IsDisposed Then
				Exit Sub
			End If
		End If

		Dim brK As Boolean = False
		PF = New frmMain
		PF.ShowDialog()
		brK = (PF.DialogResult = DialogResult.Abort)
		PF = Nothing
		If brK Then
			ExitApplication()
		End If
	End Sub

End Module
