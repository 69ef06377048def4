' A settings panel for Calypso header and characteristic mappings. On load, GetCalypsoSettings
' splits three pipe-delimited AppSettings values per group into rows of DataSet1's two tables and
' sets up both grids, and the load handler then sets the panel captions from myLang. butSave_Click
' does the reverse: it joins each table's columns back into pipe-delimited strings, writes all six
' keys, then calls SaveSettings once. The split and join use the same "|" separator and row order,
' so a save followed by a load gives back the same rows.
Imports SettingsManager

Public Class usrI_Calypso


    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub usrI_Calypso_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Settings and grid setup run before the panel captions are applied.
        GetCalypsoSettings()

        '----- Language
        labTitle.Text = myLang.GetV("Calypso0100")

        labHdr.Text = myLang.GetV("Calypso0101")
        labChr.Text = myLang.GetV("Calypso0105")

        butSave.Text = myLang.GetV("Calypso0109")

    End Sub

    ''' <summary>
    ''' The three settings of a group are parallel lists, and position i of each forms one row. For
    ''' example, "A|B", "x|y" and "1|2" give rows (A,x,1) and (B,y,2). An empty setting still splits
    ''' into one empty element.
    ''' </summary>
    Private Sub GetCalypsoSettings()

        'legenda params
        DataSet1.Tables(0).Rows.Clear()
        DataSet1.Tables(1).Rows.Clear()
        Dim n As Integer
        Dim x As Integer
        Dim y As Integer
        Dim i As Integer

        Dim mHdrColumns As String
        Dim mHdrTFNames As String
        Dim mHdrKFields As String
        ' The loop exits only once all three lists have the same element count.
        Do
            mHdrColumns = AppSettings.GetSetting("CalypsoHdrColumns")
            mHdrTFNames = AppSettings.GetSetting("CalypsoHdrTFNames")
            mHdrKFields = AppSettings.GetSetting("CalypsoHdrKFields")
            Dim mkd As String() = New String() {"|"}
            n = mHdrColumns.Split(mkd, StringSplitOptions.None).Length
            x = mHdrTFNames.Split(mkd, StringSplitOptions.None).Length
            y = mHdrKFields.Split(mkd, StringSplitOptions.None).Length
            If n = x And x = y Then
                For i = 0 To n - 1
                    DataSet1.Tables(0).Rows.Add(mHdrColumns.Split(mkd, StringSplitOptions.None)(i), mHdrTFNames.Split(mkd, StringSplitOptions.None)(i), mHdrKFields.Split(mkd, StringSplitOptions.None)(i))
                Next
                Exit Do
            Else
                ' The three settings go back to their defaults, and the loop reads them again.
                Dim Defaults As New clsSettingsManager
                ResetSettings(Defaults)
                AppSettings.AddSetting("CalypsoHdrColumns", Defaults.GetSetting("CalypsoHdrColumns"))
                AppSettings.AddSetting("CalypsoHdrTFNames", Defaults.GetSetting("CalypsoHdrTFNames"))
                AppSettings.AddSetting("CalypsoHdrKFields", Defaults.GetSetting("CalypsoHdrKFields"))
            End If
        Loop
        Dim mChrTFNames As String
        Dim mChrKFields As String
        Dim mChrColumns As String
        Do
            mChrTFNames = AppSettings.GetSetting("CalypsoChrTFNames")
            mChrKFields = AppSettings.GetSetting("CalypsoChrKFields")
            mChrColumns = AppSettings.GetSetting("CalypsoChrColumns")
            Dim mkd As String() = New String() {"|"}
            n = mChrTFNames.Split(mkd, StringSplitOptions.None).Length
            x = mChrKFields.Split(mkd, StringSplitOptions.None).Length
            y = mChrColumns.Split(mkd, StringSplitOptions.None).Length
            If n = x And x = y Then
                ' Exactly seven rows are added, from positions 0 to 6 of each list, whatever the
                ' matched count is. Entries past the seventh are not loaded.
                For i = 0 To 6
                    DataSet1.Tables(1).Rows.Add(mChrTFNames.Split(mkd, StringSplitOptions.None)(i), mChrKFields.Split(mkd, StringSplitOptions.None)(i), mChrColumns.Split(mkd, StringSplitOptions.None)(i))
                Next
                Exit Do
            Else
                ' As in the header loop, the three characteristic keys are replaced with values
                ' from a freshly reset settings object, and the lists are read again.
                Dim Defaults As New clsSettingsManager
                ResetSettings(Defaults)
                AppSettings.AddSetting("CalypsoChrTFNames", Defaults.GetSetting("CalypsoChrTFNames"))
                AppSettings.AddSetting("CalypsoChrKFields", Defaults.GetSetting("CalypsoChrKFields"))
                AppSettings.AddSetting("CalypsoChrColumns", Defaults.GetSetting("CalypsoChrColumns"))
            End If
        Loop

        '----- 
        DataGridView2.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView2.Columns(1).DefaultCellStyle.BackColor = Color.LightGray

        ' Only the third characteristic column stays editable. The first two are shaded grey and
        ' locked.
        DataGridView2.Columns(0).ReadOnly = True
        DataGridView2.Columns(1).ReadOnly = True

        '----- Language
        DataGridView1.Columns(0).HeaderText = myLang.GetV("Calypso0104")
        DataGridView1.Columns(1).HeaderText = myLang.GetV("Calypso0102")
        DataGridView1.Columns(2).HeaderText = myLang.GetV("Calypso0103")
        DataGridView2.Columns(0).HeaderText = myLang.GetV("Calypso0106")
        DataGridView2.Columns(1).HeaderText = myLang.GetV("Calypso0107")
        DataGridView2.Columns(2).HeaderText = myLang.GetV("Calypso0108")

    End Sub

    ''' <summary>
    ''' Each table's rows are joined in row order, with "|" after every value, and the trailing
    ''' separator is then cut. Rows (A,x,1) and (B,y,2) become "A|B", "x|y" and "1|2", the format
    ''' GetCalypsoSettings splits.
    ''' </summary>
    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click

        Dim myrow As DataRow
        '----- Headers
        Dim mHdrColumns = ""
        Dim mHdrTFNames = ""
        Dim mHdrKFields = ""

        For Each myrow In DataSet1.Tables(0).Rows
            mHdrColumns &= myrow(0) & "|"
            mHdrTFNames &= myrow(1) & "|"
            mHdrKFields &= myrow(2) & "|"
        Next
        ' With no header rows all three strings stay empty, and on the next load they come back as
        ' one empty row.
        If mHdrColumns.Length > 0 Then
            mHdrColumns = mHdrColumns.Substring(0, mHdrColumns.Length - 1)
            mHdrTFNames = mHdrTFNames.Substring(0, mHdrTFNames.Length - 1)
            mHdrKFields = mHdrKFields.Substring(0, mHdrKFields.Length - 1)
        End If

        AppSettings.SaveSetting("CalypsoHdrColumns", mHdrColumns)
        AppSettings.SaveSetting("CalypsoHdrTFNames", mHdrTFNames)
        AppSettings.SaveSetting("CalypsoHdrKFields", mHdrKFields)

        '----- Chars
        Dim mChrTFNames = ""
        Dim mChrKFields = ""
        Dim mChrColumns = ""

        For Each myrow In DataSet1.Tables(1).Rows
            mChrTFNames &= myrow(0) & "|"
            mChrKFields &= myrow(1) & "|"
            mChrColumns &= myrow(2) & "|"
        Next
        ' The last character of each string is the trailing "|" added in the loop.
        mChrTFNames = mChrTFNames.Substring(0, mChrTFNames.Length - 1)
        mChrKFields = mChrKFields.Substring(0, mChrKFields.Length - 1)
        mChrColumns = mChrColumns.Substring(0, mChrColumns.Length - 1)

        AppSettings.SaveSetting("CalypsoChrTFNames", mChrTFNames)
        AppSettings.SaveSetting("CalypsoChrKFields", mChrKFields)
        AppSettings.SaveSetting("CalypsoChrColumns", mChrColumns)
        '---
        AppSettings.SaveSettings()

    End Sub
End Class
