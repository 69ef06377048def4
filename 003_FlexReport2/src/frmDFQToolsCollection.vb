''' <summary>Editor of the gauges list Tools.xml (frmDFQInsertion.vb, ToolStripButton3).</summary>
Public Class frmDFQToolsCollection
End Class
