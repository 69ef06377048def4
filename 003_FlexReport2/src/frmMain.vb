' Keeps column-visibility flags, report and page counters, batch comment state and a local DataSet
' used as the grid's data view. LoadInspections reads an XML file into the clsInspections object
' held in myDims. It then fills DataSetView from myDims, using the decimal and angle display
' settings, and refreshes the view. SaveInspections writes myDims back in the same XML shape, so a
' saved file can be loaded again.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports DimsManager
Imports System.Drawing.Printing
Imports FlexReport2.modMain


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Private Variables And Declarations"

    'Lists views
    Private ShowNumber As Boolean = False
    ''' <summary>
    ''' Default column visibility: name, axis, nominal, upper and lower tolerance, measured,
    ''' deviation and OOT start shown; number, ID, reference, graph, TUS, CRI and Text1 start
    ''' hidden.
    ''' </summary>
    Private ShowID As Boolean = False
    Private ShowName As Boolean = True
    Private ShowAxis As Boolean = True
    Private ShowReference As Boolean = False
    Private ShowNominal As Boolean = True
    Private ShowUT As Boolean = True
    Private ShowLT As Boolean = True
    Private ShowMeasured As Boolean = True
    Private ShowDeviation As Boolean = True
    Private ShowOOT As Boolean = True
    Private ShowGraph As Boolean = False
    Private ShowTUS As Boolean = False
    Private ShowCRI As Boolean = False
    Private ShowText1 As Boolean = False

    ''' <summary>
    ''' Both counters start at 1, not 0.
    ''' </summary>
    Private RepCounter As Integer = 1
    Private PageCounter As Integer = 1

    Private PrintTimeStamp As String

    'for batch process
    Private Comment As String
    Private OldComment As String
    Private FeatName As String
    Private OldFeatName As String

    'local ds
    Public DataSetView As DataSet = New DataSet

    ''' <summary>
    ''' Win32 lookup of a top-level window by class name and/or title; it returns IntPtr.Zero when
    ''' no window matches.
    ''' </summary>
    <DllImport("USER32.DLL", CharSet:=CharSet.Auto)> Public Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    End Function

#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents butSelectAllInspection As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents labPrinterName As ToolStripLabel
    Friend WithEvents toolstripInspMerge As ToolStripButton
    Friend WithEvents PCDBatchDS As DataSet
    Friend WithEvents DataTable1 As DataTable
    Friend WithEvents DataColumn1 As DataColumn

    ''' <summary>
    ''' InitializeComponent must run first so that the WithEvents controls above exist before any
    ''' handler uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Interfaccia utilizzatore - Procedura standard"

    '=========================INTERFACCIA UTILIZZATORE=========================
    Public Function LoadInspections(fn As String) As Boolean
        ' A missing file returns False without changing myDims or the view, so the caller can tell
        ' that nothing was loaded.
        If Not My.Computer.FileSystem.FileExists(fn) Then
            Return False
        Else
            Dim reader As XmlSerializer = New XmlSerializer(GetType(clsInspections))
            Dim file As TextReader = New StreamReader(fn)
            ' Finally closes the reader even when Deserialize throws on malformed XML. The
            ' exception still propagates, and myDims keeps its previous value because the
            ' assignment never ran.
            Try
                myDims = CType(reader.Deserialize(file), clsInspections)
            Finally
                file.Close()
            End Try

            ' Runs only after myDims has been replaced, so the status bar reflects the newly
            ' loaded inspections.
            UpdateStatusBar(0) 'count inspections
            ' Both settings go through CInt, so a missing or non-numeric value throws here, after
            ' myDims has already changed.
            myDims.ToDataSet(0, Me.DataSetView, CInt(AppSettings.GetSetting("ViewDecimals")), CInt(AppSettings.GetSetting("AnglesVisualization")))
            ' Refreshes only after DataSetView has been rebuilt, so the view never shows the old
            ' rows with the new data.
            RefreshView(True)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Uses the same serializer type as LoadInspections. XmlWriter.Create replaces any existing
    ''' file at fn.
    ''' </summary>
    Public Sub SaveInspections(fn As String)
        Dim writer As XmlSerializer = New XmlSerializer(GetType(clsInspections))
        Dim file As XmlWriter = XmlWriter.Create(fn)
        writer.Serialize(file, myDims)
        file.Close()
    End Sub

#End Region

End Class
