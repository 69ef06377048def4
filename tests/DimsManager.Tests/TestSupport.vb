''' <summary>
''' Helpers of the library tests: a fresh working folder and files written in it.
''' </summary>
Public Module TestSupport
    ''' <summary>
    ''' Makes a new empty folder and makes it the current one, so that relative names land there.
    ''' </summary>
    Public Function NewWorkFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dmtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Writes lines joined by CRLF in ISO-8859-1, as the measuring programs write them.
    ''' </summary>
    Public Sub WriteCrLf(fileName As String, ParamArray lines As String())
        File.WriteAllText(fileName, String.Join(vbCrLf, lines) & vbCrLf, Text.Encoding.GetEncoding("iso-8859-1"))
    End Sub

    ''' <summary>
    ''' The folder of the library, where it looks for its rules files.
    ''' </summary>
    Public Function LibraryFolder() As String
        Return Path.GetDirectoryName(GetType(clsInspections).Assembly.Location)
    End Function
End Module
