''' <summary>
''' Fills a three-column table from three "|"-separated settings lists and writes the table back to
''' those settings on save. On load, rows are built only once all three lists split into the same
''' count. Otherwise ResetSettings is called on a fresh settings manager, and its lists are read and
''' checked again until the counts match. Save joins each column back into one "|"-separated string
''' and stores it together with the default file path.
''' </summary>
Public Class usrI_QDS

    Private Sub usrI_QDS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Clearing first means the table holds only the rows built below.
        DataSet1.Tables(0).Rows.Clear()

        Dim TFDesc As String = AppSettings.GetSetting("QDSTFDescriptors")
        Dim TFNames As String = AppSettings.GetSetting("QDSTFNames")
        Dim TFKFields As String = AppSettings.GetSetting("QDSTFKFields")

        Dim bFound As Boolean = True
        Do While bFound

            Dim ff As Integer = TFDesc.Split("|").Count
            Dim ff1 As Integer = TFNames.Split("|").Count
            Dim ff2 As Integer = TFKFields.Split("|").Count

            ' An empty list still splits into one element, so three empty settings give one empty
            ' row. Example: "A|B", "x|y" and "k1|k2" all give 2, so rows (A,x,k1) and (B,y,k2) are
            ' added.
            If ff = ff1 And ff1 = ff2 Then

                For i As Integer = 0 To ff - 1
                    DataSet1.Tables(0).Rows.Add(TFDesc.Split("|")(i), TFNames.Split("|")(i), TFKFields.Split("|")(i))
                Next
                bFound = False

            Else
                ' Lists of unequal length are replaced by the defaults.
                Dim Defaults As New SettingsManager.clsSettingsManager
                ResetSettings(Defaults)
                TFDesc = Defaults.GetSetting("QDSTFDescriptors")
                TFNames = Defaults.GetSetting("QDSTFNames")
                TFKFields = Defaults.GetSetting("QDSTFKFields")

            End If

        Loop

        ' The first column holds the descriptors, which the user sees shaded but cannot edit.
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(0).ReadOnly = True

        txtQDSDefaultFile.Text = AppSettings.GetSetting("QDSDefaultFile")

        labQDSDefaultFile.Text = myLang.GetV("QDSI002")

        DataGridView1.Columns(0).HeaderText = myLang.GetV("QDSI003")
        DataGridView1.Columns(1).HeaderText = myLang.GetV("QDSI004")
        DataGridView1.Columns(2).HeaderText = myLang.GetV("QDSI005")

        butSave.Text = myLang.GetV("PCDGEAR0105")

    End Sub


    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click

        Dim TFDesc As String = ""
        Dim TFNames As String = ""
        Dim TFKFields As String = ""

        Dim dr As DataRow
        For Each dr In DataSet1.Tables(0).Rows
            TFDesc = TFDesc & dr(0) & "|"
            TFNames = TFNames & dr(1) & "|"
            TFKFields = TFKFields & dr(2) & "|"
        Next

        ' Every row appended a trailing "|", so one is cut off. For example, "A|B|" becomes "A|B".
        ' With no rows the strings stay empty and are saved as empty.
        If TFDesc <> "" Then TFDesc = TFDesc.Substring(0, TFDesc.Length - 1)
        If TFNames <> "" Then TFNames = TFNames.Substring(0, TFNames.Length - 1)
        If TFKFields <> "" Then TFKFields = TFKFields.Substring(0, TFKFields.Length - 1)


        AppSettings.SaveSetting("QDSTFDescriptors", TFDesc)
        AppSettings.SaveSetting("QDSTFNames", TFNames)
        AppSettings.SaveSetting("QDSTFKFields", TFKFields)

        AppSettings.SaveSetting("QDSDefaultFile", txtQDSDefaultFile.Text)

        AppSettings.SaveSettings()

    End Sub
End Class
