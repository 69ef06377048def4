''' <summary>
''' Lets the user edit, save, load, list and delete named text-report rule sets, each stored as an
''' XML file named "&lt;rules&gt;.Text01.xml" in the application folder, and preview a generated
''' report. SaveText01Rules and LoadText01Rules share DataSet1 and both clear it before use, so it
''' only ever holds the last file written or read. Both use a fixed layout: table 0 holds the masks
''' and table 1 holds settings, addressed by row position. FillComboRules rebuilds the rule list
''' after every save and delete, and its result decides whether the "Standard" rules are loaded. The
''' preview font comes from AppSettings rather than from the rules file.
''' </summary>
Public Class usrE_Text01

  Private DataSet1 As New DataSet

  Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
    SaveText01Rules(comboRules.Text)
  End Sub

  Private Function SaveText01Rules(RulesName As String) As Boolean
    Dim FullRulesName As String
    Dim xTable As DataTable
    Dim xCol As System.Data.DataColumn

    If RulesName = "" Then
      MsgBox("No name for rules!", vbOKOnly + vbExclamation)
      Return False
    End If
    FullRulesName = My.Application.Info.DirectoryPath & "\" & _
                    RulesName & ".Text01.xml"
    DataSet1.Tables.Clear()
    ' Table 0 rows are the format: header, dim name, dim line, comment, footer. LoadText01Rules
    ' reads them back by index, so inserting or reordering rows breaks older and newer files
    ' alike.
    xTable = DataSet1.Tables.Add
    xCol = xTable.Columns.Add("Masks", GetType(String))
    xTable.Rows.Add(txtHeaderMask.Text)
    xTable.Rows.Add(txtDimNameMask.Text)
    xTable.Rows.Add(txtDimLineMask.Text)
    xTable.Rows.Add(txtComment.Text)
    xTable.Rows.Add(txtFooter.Text)
    xTable = DataSet1.Tables.Add
    xCol = xTable.Columns.Add("Setting", GetType(String))
    xCol = xTable.Columns.Add("Value", GetType(String))
    xTable.Rows.Add("Decimals", txtDecimals.Text)
    xTable.Rows.Add("PatternMode", comboPatterMode.SelectedIndex)
    xTable.Rows.Add("ZeroTolsMode", comboZeroTols.SelectedIndex)
    ' FontName and FontSize are written as fixed values. ManagePreviewFont takes the preview font
    ' from AppSettings, and LoadText01Rules never reads these two rows.
    xTable.Rows.Add("FontName", "Courier New")
    xTable.Rows.Add("FontSize", "10")
    xTable.Rows.Add("ZeroOutMode", comboZeroOut.SelectedIndex)
    DataSet1.WriteXml(FullRulesName)
    FillComboRules()
    Return True
  End Function

  Private Function LoadText01Rules(RulesName As String) As Boolean
    Dim FullRulesName As String
    FullRulesName = My.Application.Info.DirectoryPath & "\" & _
                    RulesName & ".Text01.xml"
    If My.Computer.FileSystem.FileExists(FullRulesName) = False Then
      MsgBox("Rules does not exist!" & vbCrLf & FullRulesName, vbOKOnly + vbExclamation)
      Return False
    End If
    DataSet1.Tables.Clear()
    DataSet1.ReadXml(FullRulesName)
    ' Upgrades files written with only three masks by appending the default comment placeholder,
    ' so Rows(3) exists below.
    If DataSet1.Tables(0).Rows.Count = 3 Then DataSet1.Tables(0).Rows.Add("$COMMENT$")
    ' A file with only the masks table gets a default settings table. It has five rows, so the
    ' ZeroOut check below falls back to index 0.
    If DataSet1.Tables.Count = 1 Then
      Dim xTable As DataTable = DataSet1.Tables.Add
      Dim xCol As System.Data.DataColumn = xTable.Columns.Add("Setting")
      xCol = xTable.Columns.Add("Value")
      xTable.Rows.Add("Decimals", "3")
      xTable.Rows.Add("PatternMode", "0")
      xTable.Rows.Add("ZeroTolsMode", "0")
      xTable.Rows.Add("FontName", "0")
      xTable.Rows.Add("FontSize", "0")
    End If

    Try
      txtHeaderMask.Text = DataSet1.Tables(0).Rows(0)(0)
      txtDimNameMask.Text = DataSet1.Tables(0).Rows(1)(0)
      txtDimLineMask.Text = DataSet1.Tables(0).Rows(2)(0)
      txtComment.Text = DataSet1.Tables(0).Rows(3)(0)
      txtDecimals.Text = DataSet1.Tables(1).Rows(0)(1)
      ' The stored value is a string; assigning it to SelectedIndex relies on implicit conversion.
      ' A non-numeric or out-of-range value throws and lands in the Catch.
      comboPatterMode.SelectedIndex = DataSet1.Tables(1).Rows(1)(1)
      comboZeroTols.SelectedIndex = DataSet1.Tables(1).Rows(2)(1)
      ' The footer is read when the masks table has a fifth row.
      If DataSet1.Tables(0).Rows.Count > 4 Then
        txtFooter.Text = DataSet1.Tables(0).Rows(4)(0)
      End If
      comboZeroOut.SelectedIndex = 0
      If DataSet1.Tables(1).Rows.Count > 5 Then
        comboZeroOut.SelectedIndex = DataSet1.Tables(1).Rows(5)(1)
      End If
    Catch ex As Exception
      MsgBox("Error reading xml!" & vbCrLf & FullRulesName & vbCrLf & ex.Message, vbOKOnly + vbExclamation)
      Return False
    End Try

    Return True
  End Function

  Private Sub butOpen_Click(sender As Object, e As EventArgs) Handles butOpen.Click
    LoadText01Rules(comboRules.Text)
  End Sub

  Private Function FillComboRules() As Boolean
    Dim vBoth As Boolean
    vBoth = False
    comboRules.Items.Clear()
    Dim xFile As String
    Dim xRules As String
    Dim Folder As String
    Folder = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
    ' Files are found in the executable's own folder, which is the same folder the save and load
    ' paths build from DirectoryPath.
    For Each xFile In My.Computer.FileSystem.GetFiles( _
        Folder, _
        FileIO.SearchOption.SearchTopLevelOnly, "*.Text01.xml")
      ' The path is upper-cased before the suffix and folder prefix are stripped, so names appear
      ' in upper case. For example, "C:\App\Standard.Text01.xml" becomes "STANDARD".
      xRules = Replace(Replace(xFile.ToUpper(), ".TEXT01.XML", ""), Folder.ToUpper() + System.IO.Path.DirectorySeparatorChar, "")
      comboRules.Items.Add(xRules)
      If UCase(xRules) = "STANDARD" Then vBoth = True
    Next
    ' True only when a STANDARD rule file exists. Callers use it to decide whether to load that
    ' set.
    Return vBoth
  End Function

  Private Sub usrText01_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    ' LOAD LANGUAGE
    labTitle.Text = myLang.GetV("TXT0100")
    comboPatterMode.Items.Add(myLang.GetV("TXT0109"))
    comboPatterMode.Items.Add(myLang.GetV("TXT0110"))
    comboZeroTols.Items.Add(myLang.GetV("TXT0114"))
    comboZeroTols.Items.Add(myLang.GetV("TXT0115"))
    labZeroTols.Text = myLang.GetV("TXT0116")
    comboZeroOut.Items.Add(myLang.GetV("TXT0114"))
    comboZeroOut.Items.Add(myLang.GetV("TXT0115"))
    labZeroOut.Text = myLang.GetV("TXT0124")

    TabControl1.TabPages(0).Text = myLang.GetV("TXT0101")
    TabControl1.TabPages(1).Text = myLang.GetV("TXT0102")
    TabControl1.TabPages(2).Text = myLang.GetV("TXT0117")
    TabControl1.TabPages(3).Text = myLang.GetV("TXT0118")
    TabControl1.TabPages(4).Text = myLang.GetV("TXT0119")
    TabControl1.TabPages(5).Text = myLang.GetV("TXT0120")
    TabControl1.TabPages(6).Text = myLang.GetV("TXT0121")

    labHeader.Text = myLang.GetV("TXT0103")
    labComment.Text = myLang.GetV("TXT0104")
    labDimName.Text = myLang.GetV("TXT0105")
    labDimLine.Text = myLang.GetV("TXT0106")
    labDecimals.Text = myLang.GetV("TXT0107")
    labPatternMode.Text = myLang.GetV("TXT0108")
    butOpen.Text = myLang.GetV("TXT0111")
    butSave.Text = myLang.GetV("TXT0112")
    buDelete.Text = myLang.GetV("TXT0113")
    butGenerate.Text = myLang.GetV("TXT0122")
    butFont.Text = myLang.GetV("TXT0123")

    ' With no Standard file, the form starts with built-in masks, and nothing is written to disk
    ' until the user saves.
    If FillComboRules() = False Then
      txtHeaderMask.Text = "*** Measuring Report ****" & vbCrLf & _
                           "Date : $Date$" & vbCrLf & _
                           "Time : $Time$"
      txtDimNameMask.Text = "$NAME$               $REF$"
      txtDimLineMask.Text = "  $AXIS$     $NOM$     $UT$    $LT$     $MEA$    $DEV$     $OOT$"
      txtComment.Text = "$COMMENT$"
      txtDecimals.Text = "3"
      comboPatterMode.SelectedIndex = 0
      comboZeroTols.SelectedIndex = 0
      comboZeroOut.SelectedIndex = 0
    Else
      comboRules.Text = "Standard"
      LoadText01Rules(comboRules.Text)
    End If
    ManagePreviewFont()
  End Sub


  Private Sub ManagePreviewFont()
    Try
      ' Fails when either setting is missing or the size is not a number. The Catch then stores
      ' Arial 8 and saves My.Settings so later calls succeed.
      labFont.Font = New Font(AppSettings.GetSetting("Text01Font").ToString, Convert.ToSingle(AppSettings.GetSetting("Text01Size")))
    Catch ex As Exception
      AppSettings.SaveSetting("Text01Font", "Arial")
      AppSettings.SaveSetting("Text01Size", "8")
      labFont.Font = New Font(AppSettings.GetSetting("Text01Font").ToString, Convert.ToSingle(AppSettings.GetSetting("Text01Size")))
      My.Settings.Save()
    End Try
    ' For example, with the fallback values this label shows "Arial 8pt". The preview text box
    ' gets the same font as the label.
    labFont.Text = AppSettings.GetSetting("Text01Font") & " " & AppSettings.GetSetting("Text01Size") & "pt"
    txtPreview.Font = New Font(AppSettings.GetSetting("Text01Font").ToString, Convert.ToSingle(AppSettings.GetSetting("Text01Size")))
  End Sub

  Private Sub buDelete_Click(sender As Object, e As EventArgs) Handles buDelete.Click
    Dim FullRulesName As String
    ' The Standard set cannot be deleted because the form load and this handler fall back to it.
    If UCase(comboRules.Text) = "STANDARD" Then
      MsgBox(myLang.GetV("MSG11"), vbOKOnly + vbExclamation)
      Exit Sub
    End If
    FullRulesName = My.Application.Info.DirectoryPath & "\" & _
                    comboRules.Text & ".Text01.xml"
    If My.Computer.FileSystem.FileExists(FullRulesName) = False Then
      ' This message reuses MSG11 with "%" replaced by the rule name.
      MsgBox(Replace(myLang.GetV("MSG11"), "%", comboRules.Text), vbOKOnly + vbExclamation)
      Exit Sub
    End If
    My.Computer.FileSystem.DeleteFile(FullRulesName)
    ' After deleting, the list is rebuilt, and Standard is reloaded only if its file still exists.
    ' Otherwise the editor keeps the deleted set's values.
    If FillComboRules() = True Then
      comboRules.Text = "Standard"
      LoadText01Rules(comboRules.Text)
    End If
  End Sub

  Private Sub comboRules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboRules.SelectedIndexChanged
    ' Selecting a set in the list loads it at once, overwriting unsaved edits.
    LoadText01Rules(comboRules.Text)
  End Sub

  Private Sub butFont_Click(sender As Object, e As EventArgs) Handles butFont.Click
    If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      AppSettings.SaveSetting("Text01Font", FontDialog1.Font.Name)
      ' The font size is saved as read from the dialog. ManagePreviewFont converts it back with
      ' Convert.ToSingle.
      AppSettings.SaveSetting("Text01Size", FontDialog1.Font.Size)
      ManagePreviewFont()
    End If
  End Sub

  Private Sub butGenerate_Click(sender As Object, e As EventArgs) Handles butGenerate.Click
    If myDims.Inspections.Count = 0 Then
      MsgBox(myLang.GetV("MSG13"), vbOKOnly + vbExclamation)
      Exit Sub
    End If
    ' The report is generated from the currently named rule set into Test.txt in the application
    ' folder, then read back for the preview. Unsaved edits in the form are not part of that
    ' output unless they were saved first.
    myDims.Text01(0, comboRules.Text, My.Application.Info.DirectoryPath & "\Test.txt", False)
    ' The file is read as ISO-8859-1, so the preview shows characters in that single-byte
    ' encoding.
    txtPreview.Text = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\Test.txt", System.Text.Encoding.GetEncoding("iso-8859-1"))
  End Sub

End Class
