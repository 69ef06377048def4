''' <summary>
''' A dialog that collects three paths: an Excel source, a rules file and an Excel destination. OK
''' saves all three as settings and closes with OK. On load, only the destination is restored, and a
''' rules file named after the first inspection's file is preselected if it exists. butPCDMIS
''' instead adds a command carrying these paths to the active part program through COM and closes
''' with Yes. Setting ImportMode to a nonzero value before the form loads hides that button and
''' shows the rules controls.
''' </summary>
Public Class frmExcel01
    Public ImportMode As Integer
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        AppSettings.SaveSetting("Excel01LastSrs", ComboBox1.Text)
        AppSettings.SaveSetting("Excel01LastRules", ComboBox2.Text)
        AppSettings.SaveSetting("Excel01LastDst", ComboBox3.Text)
        AppSettings.SaveSettings()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "File Excel|*.xlsx"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Return
        ComboBox1.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button2.Click
        OpenFileDialog1.Filter = "Excel 01 Rules 01|*.Excel01.xml*|Tutti file|*.*"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Return
        ComboBox2.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button3.Click
        SaveFileDialog1.Filter = "File Excel|*.xlsx"
        ' With the prompt off, an existing workbook can be picked as the destination without a
        ' warning.
        SaveFileDialog1.OverwritePrompt = False
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Return
        Dim percorso As String = SaveFileDialog1.FileName
        ' UCase makes the check case-insensitive: "out" becomes "out.xlsx", while "OUT.XLSX" is
        ' kept as it is.
        If Not UCase(percorso).EndsWith(".XLSX") Then
            percorso = percorso & ".xlsx"
        End If
        ComboBox3.Text = percorso
    End Sub

    Private Sub frmExcel01_Load(sender As Object, e As EventArgs) Handles Me.Load
        labTitle.Text = myLang.GetV("ES00")
        Label1.Text = myLang.GetV("ESE0101")
        Label2.Text = myLang.GetV("ESE0102")
        Label3.Text = myLang.GetV("ESE0103")
        butPCDMIS.Text = myLang.GetV("ESE0104")
        OK_Button.Text = myLang.GetV("ESE0105")
        Cancel_Button.Text = myLang.GetV("G35")

        ComboBox1.Text = ""
        ComboBox2.Text = ""
        ComboBox3.Text = AppSettings.GetSetting("Excel01LastDst")

        Dim defaultRules2 As String
        If myDims.Inspections.Count > 0 Then
            ' Only the first inspection's FileName value is used to guess the rules file.
            Dim nomeFile As String = myDims.Inspections.Item(0).GetTFValue("FileName", 0)
            If nomeFile <> "" Then
                Dim CartellaTrovata As String = My.Computer.FileSystem.GetParentPath(nomeFile)
                Dim nomeFileTrovato As String = My.Computer.FileSystem.GetName(nomeFile)
                ' Drops the last four characters and appends the rules suffix, so "C:\d\part.prg"
                ' gives "C:\d\part.Excel01.xml".
                defaultRules2 = CartellaTrovata & "\" & nomeFileTrovato.Substring(0, Len(nomeFileTrovato) - 4) & ".Excel01.xml"
            Else
                defaultRules2 = ""
            End If
        Else
            defaultRules2 = ""
        End If

        'Carica eventualmente un file di regole esistente
        If My.Computer.FileSystem.FileExists(defaultRules2) Then ComboBox2.Text = defaultRules2
        If ImportMode Then
            butPCDMIS.Visible = False
            Label2.Visible = True
            ComboBox2.Visible = True
            Button2.Visible = True
        End If
    End Sub

    Private Sub butPCDMIS_Click(sender As Object, e As EventArgs) Handles butPCDMIS.Click
        Dim MyQuot = """"
        If Not frmMain.PCDExists(True) Then
            MsgBox("Nessun programma aperto è stato trovato. Questa funzione richiede che PC-DMIS sia avviato con il programma in quale inserire il comando aperto!", vbExclamation)
        Else
            Dim A As Object
            Dim B As Object
            Dim C As Object
            ' This is late-bound COM through CreateObject, so the member calls on A, B and C are
            ' resolved only at run time.
            A = CreateObject("PCDLRN.Application")
            B = A.ActivePartProgram.Commands
            C = B.Add(12346, True)
            C.PutText("XLS_EXPORT", 2, 0)
            C.PutText("Main", 195, 1)
            C.PutText("C:\Hexagon\FlexReport2\FlexReport2.bas", 152, 1)
            ' Arguments go in as pairs that share an index from 1 to 4: the name uses field 133
            ' and the quoted value uses field 134.
            C.PutText("MODE", 133, 1)
            C.PutText(MyQuot & "XLS01" & MyQuot, 134, 1)
            C.PutText("DST", 133, 2)
            C.PutText(MyQuot & ComboBox3.Text & MyQuot, 134, 2)
            C.PutText("SRC", 133, 3)
            C.PutText(MyQuot & ComboBox1.Text & MyQuot, 134, 3)
            C.PutText("RUL", 133, 4)
            ' RUL is always written as an empty quoted string, whatever is in ComboBox2.
            C.PutText(MyQuot & MyQuot, 134, 4)
            C.ReDraw()
            C.Mark()
            MsgBox(myLang.GetV("G36"), vbInformation)

            ' The caller receives Yes rather than OK, so it can tell that the command was inserted
            ' and that no export was requested.
            Me.DialogResult = DialogResult.Yes
            Me.Close()
        End If
    End Sub

End Class
