''' <summary>
''' Manual data collection (import mode 3, /Manual). The state its dialogs share through the
''' default instance: the gauge keystrokes (kblog, ending in "&lt;eol&gt;"), the plan's data sets and
''' the tools of Tools.xml (DataSet2, Table1), and which insertion windows are open.
''' </summary>
Public Class frmDFQInspectionPlan
    Public kblog As String = ""
    Public ManDataSet As New DataSet
    Public ManDataSetA As New DataSet
    Public DataSet2 As New DataSet
    Public Window1IsOpen As Boolean = False
    Public Window2IsOpen As Boolean = False
End Class
