''' <summary>
''' Texts of the user interface from Lang.csv: a header row (key column, then one language name a
''' column) and one row a key, fields separated by ";".
''' </summary>
Public Class DLang
    Public LangFile As String = ""
    Private mTexts As New Dictionary(Of String, String)

    ''' <summary>The language names of the header row; Nothing when the file cannot be read.</summary>
    Public Function CountLanguages() As String()
        Try
            Dim header As String = IO.File.ReadAllLines(LangFile, System.Text.Encoding.UTF8)(0)
            Return header.Split(";").Skip(1).ToArray
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>Reads the texts of the given column (1 = first language).</summary>
    Public Sub SetLanguage(ByVal column As Integer)
        mTexts.Clear()
        Dim lines() As String = IO.File.ReadAllLines(LangFile, System.Text.Encoding.UTF8)
        For i As Integer = 1 To lines.Length - 1
            Dim fields() As String = lines(i).Split(";")
            If fields(0) <> "" And column < fields.Length Then mTexts(fields(0)) = fields(column)
        Next
    End Sub

    ''' <summary>The text of a key in the current language; the key itself when it has none.</summary>
    Public Function GetV(ByVal key As String) As String
        If mTexts.ContainsKey(key) Then Return mTexts(key)
        Return key
    End Function
End Class
