''' <summary>
''' Helpers of the library tests: a fresh working folder, files written in it, and closing the
''' message boxes the library shows.
''' </summary>
Public Module TestSupport
    Public Messages As New List(Of String)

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
    ''' Starts a WinForms timer that closes each message box that shows and keeps its text in
    ''' Messages (emptied first); dispose it when done.
    ''' </summary>
    Public Function MessageBoxCloser() As Windows.Forms.Timer
        Messages.Clear()
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                   If f.GetType.Name.Contains("MessageBox") Then
                                       ' the text stands in a private String field of the message form
                                       Messages.Add(f.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                                           .Where(Function(x) x.FieldType Is GetType(String) AndAlso x.Name.ToLower.Contains("text")) _
                                           .Select(Function(x) CStr(x.GetValue(f))).FirstOrDefault(Function(v) v <> ""))
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function
End Module
