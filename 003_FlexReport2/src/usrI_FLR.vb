''' <summary>
''' Edits the legend text and the K-key for 23 trace fields, each kept as a pipe-separated setting.
''' Load reads both settings and fills one grid row per field, labelled C1 to C23. Save joins the
''' rows back in order and stores both settings.
''' </summary>
Public Class usrI_FLR
    Private Sub usrI_FLR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim NElem As Integer = 0
        Dim TFLegendText As String
        Dim TFLegendQDASText As String

        DataSet1.Tables(0).Rows.Clear()

        'get the TFLegendText
        TFLegendText = AppSettings.GetSetting("FLRTFLegend")
        ' A stored string that does not split into exactly 23 parts is replaced by the default,
        ' which is checked again on the next pass.
        Do
            NElem = TFLegendText.Split("|").Count
            If NElem = 23 Then Exit Do Else TFLegendText = "Description|Drawing|||||||||||||||||||||"
        Loop

        TFLegendQDASText = AppSettings.GetSetting("FLRTFLegendQDAS")
        Do
            NElem = TFLegendQDASText.Split("|").Count
            If NElem = 23 Then Exit Do Else TFLegendQDASText = "K1001|K1002|||||||||||||||||||||"
        Loop

        For NElem = 0 To 22
            ' When NElem is 0, the row gets "C1" and the first part of each string.
            DataSet1.Tables(0).Rows.Add("C" & NElem + 1, TFLegendText.Split("|")(NElem), TFLegendQDASText.Split("|")(NElem))
        Next
        DataGridView3.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView3.Columns(0).ReadOnly = True
    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        Dim loopI As Integer
        Dim TFLegendText As String = ""
        Dim TFLegendQDASText As String = ""

        Dim Row As DataRow

        For loopI = 1 To 23     'for each field in the FLR Tracefield
            ' Rows are read by position, so the table must still hold the 23 rows that load added.
            Row = DataSet1.Tables(0).Rows(loopI - 1)
            TFLegendText = TFLegendText & Row(1).ToString & "|"
            TFLegendQDASText = TFLegendQDASText & Row(2).ToString & "|"
        Next

        'remove final "|"
        TFLegendText = TFLegendText.Substring(0, TFLegendText.Length - 1)
        TFLegendQDASText = TFLegendQDASText.Substring(0, TFLegendQDASText.Length - 1)

        'save the string
        AppSettings.SaveSetting("FLRTFLegend", TFLegendText)
        AppSettings.SaveSetting("FLRTFLegendQDAS", TFLegendQDASText)
        AppSettings.SaveSettings()

    End Sub

End Class
