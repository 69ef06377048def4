''' <summary>
''' The loaders' shared error path: a source file that is not there. The converter's modules check
''' the file before they call a loader; the main window's import dialogs hand it on as typed.
''' </summary>
Public Class LoadersTests

    <Fact>
    Public Sub LoadMetrolog_MissingFile_IsReportedAndGivesFalse()
        NewWorkFolder()
        Dim dims As New clsInspections
        Using MessageBoxCloser()
            Assert.False(dims.LoadMetrolog("1", "none.txt", "", "", "", "", "2|3|5|6|7|4|8", "", "", "", "1"))
        End Using
        Assert.Equal({"File none.txt does not exists!"}, Messages)
        Assert.Empty(dims.Inspections)
        Using MessageBoxCloser()
            Assert.False(dims.LoadCalypso("1", "none_hdr.txt", "", "", "", "", "", "", ""))
        End Using
        Assert.Empty(dims.Inspections)
    End Sub
End Class
