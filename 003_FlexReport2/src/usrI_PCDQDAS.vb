''' <summary>
''' Adds a command to the active PC-DMIS part program when the button is clicked, after checking
''' that PC-DMIS has a program open. It goes through COM automation, filling the new command's text
''' fields, then redrawing and marking it. On load, the title and button captions are looked up by
''' key through myLang.
''' </summary>
Public Class usrI_PCDQDAS

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sQ As String = ""
        Dim OBJ As Object
        Dim colCommands As Object
        Dim objCommand As Object

        ' Chr(34) is a double quote, so the last field receives DFQ wrapped in quotes.
        sQ = Chr(34)

        If Not frmMain.PCDExists(True) Then
            MsgBox("Nessun programma aperto è stato trovato. Questa funzione richiede che PC-DMIS sia avviato con il programma in quale inserire il comando aperto!", vbExclamation)
            Exit Sub
        End If

        OBJ = CreateObject("PCDLRN.Application")

        colCommands = OBJ.ActivePartProgram.Commands

        objCommand = colCommands.Add(12346, True)
        objCommand.PutText("DFQ_EXPORT", 2, 0)
        objCommand.PutText("Main", 195, 1)
        objCommand.PutText("C:\Hexagon\FlexReport2\FlexReport2.bas", 152, 1)
        objCommand.PutText("MODE", 133, 1)
        objCommand.PutText(sQ & "DFQ" & sQ, 134, 1)
        objCommand.ReDraw()
        objCommand.Mark()

        MsgBox("Commando creato!", MsgBoxStyle.Information)

    End Sub

    Private Sub usrPCDQDAS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        labTitle.Text = myLang.GetV("ESQD00")
        Button1.Text = myLang.GetV("ESQD01")

    End Sub
End Class
