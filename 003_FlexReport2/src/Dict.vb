Namespace Dictionary
    ''' <summary>
    ''' Editor of a two-column dictionary file (DataSet XML, table "Dict"), such as AxesDict.xml
    ''' (Original, New). LoadDict and SaveDict return 0 on success, else 1 with the text in err.
    ''' </summary>
    Public Class Dict
        Private DictSet As New DataSet

        Public Property Label As String
            Get
                Return labDict.Text
            End Get
            Set(value As String)
                labDict.Text = value
            End Set
        End Property

        Public Function LoadDict(ByVal FileName As String, ByVal CreateIfMissing As Boolean, ByVal Column1 As String, ByVal Column2 As String, ByRef err As String) As Integer
            Try
                DictSet = New DataSet
                If My.Computer.FileSystem.FileExists(FileName) Then
                    DictSet.ReadXml(FileName)
                ElseIf CreateIfMissing Then
                    Dim t As DataTable = DictSet.Tables.Add("Dict")
                    t.Columns.Add(Column1)
                    t.Columns.Add(Column2)
                    DictSet.WriteXml(FileName, XmlWriteMode.WriteSchema)
                Else
                    err = "File not found: " & FileName
                    Return 1
                End If
                DataGridView1.DataSource = DictSet.Tables(0)
                Return 0
            Catch ex As Exception
                err = ex.Message
                Return 1
            End Try
        End Function

        Public Function SaveDict(ByVal FileName As String, ByRef err As String) As Integer
            Try
                DataGridView1.EndEdit()
                ' The row being added is handed to the table only when the binding ends its edit.
                Me.BindingContext(DictSet.Tables(0)).EndCurrentEdit()
                DictSet.WriteXml(FileName, XmlWriteMode.WriteSchema)
                Return 0
            Catch ex As Exception
                err = ex.Message
                Return 1
            End Try
        End Function
    End Class
End Namespace
