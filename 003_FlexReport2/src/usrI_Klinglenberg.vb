' Lets the user edit an eight-row legend table and a reference text file, then save both. On load,
' two pipe-separated settings fill DataSet1 rows, and the reference file is shown in TextBox1 as
' ISO-8859-1 text. On save, the rows are joined back into the two settings, and the text box is
' written over the file unless the earlier read failed.
Imports System.Text

Public Class usrI_Klinglenberg
    ''' <summary>
    ''' Set only when reading the reference file throws during load; save then leaves the file
    ''' untouched.
    ''' </summary>
    Private mRefReadFailed As Boolean = False
    Private Sub usrI_Klinglenberg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim LegendString, LegendQDASString As String
        Dim C As Integer = 0

        DataSet1.Tables(0).Rows.Clear()

        LegendString = AppSettings.GetSetting("KlingelnbergLegend")

        ' Runs at most twice: a value not splitting into eight fields (for example "a|b" gives 2)
        ' is replaced by the eight-field default, which passes on the second check.
        Do
            C = LegendString.Split("|").Count
            If C <> 8 Then
                LegendString = "Test #|GMS Machine|Shop order #|Customer|Part #|Serial #|Inspector|Date Time"
            End If
        Loop While C <> 8

        LegendQDASString = AppSettings.GetSetting("KlingelnbergLegendQDAS")

        Do
            C = LegendQDASString.Split("|").Count
            If C <> 8 Then
                LegendQDASString = "||K0016|||K0014||K1343"
            End If
        Loop While C <> 8

        For C = 0 To 7
            ' Row C gets number C+1 and field C of each pipe-separated string.
            DataSet1.Tables(0).Rows.Add(C + 1, LegendString.Split("|")(C), LegendQDASString.Split("|")(C))
        Next

        ' shows the content of the reference file
        ' using a specific character encoding: ISO-8859-1
        mRefReadFailed = False
        If My.Computer.FileSystem.FileExists("C:\Hexagon\Flexreport2\Klingelnberg_ref.txt") Then
            Try
                Dim strREF As String = My.Computer.FileSystem.ReadAllText("C:\Hexagon\Flexreport2\Klingelnberg_ref.txt", System.Text.Encoding.GetEncoding("iso-8859-1"))
                TextBox1.Text = strREF
            Catch ex As Exception
                mRefReadFailed = True
                MessageBox.Show(ex.Message)
            End Try
        End If

        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(0).ReadOnly = True

    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        Dim NewLegend As String = ""
        Dim NewLegendQDAS As String = ""
        Dim R As DataRow
        Dim Cnt As Integer

        ' Reads the first eight table rows, so the table must still hold at least eight.
        For Cnt = 1 To 8
            R = DataSet1.Tables(0).Rows(Cnt - 1)
            NewLegend = NewLegend & R(1).ToString & "|"
            NewLegendQDAS = NewLegendQDAS & R(2).ToString & "|"
        Next

        ' Drops the trailing pipe, so "A|B|...|H|" becomes "A|B|...|H".
        NewLegend = NewLegend.Substring(0, NewLegend.Length - 1)
        NewLegendQDAS = NewLegendQDAS.Substring(0, NewLegendQDAS.Length - 1)

        AppSettings.SaveSetting("KlingelnbergLegend", NewLegend)
        AppSettings.SaveSetting("KlingelnbergLegendQDAS", NewLegendQDAS)
        AppSettings.SaveSettings()

        ' overwrite the flexreport2/klingelnberg_ref.txt file with the text box content
        ' using a specific character encoding: ISO-8859-1
        If Not mRefReadFailed Then
            Try
                ' False replaces the file's content rather than appending to it.
                My.Computer.FileSystem.WriteAllText("C:\Hexagon\Flexreport2\Klingelnberg_ref.txt", TextBox1.Text, False, _
                    System.Text.Encoding.GetEncoding("iso-8859-1"))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

End Class
