Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveInspectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadInspectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TracefieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DimensionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnToleranceUsageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnCriticityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniSuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.stLab1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stLab2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stLab3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripImport = New System.Windows.Forms.ToolStrip()
        Me.ButImportRun = New System.Windows.Forms.ToolStripButton()
        Me.butExportRun = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.labImport = New System.Windows.Forms.ToolStripLabel()
        Me.lstModulesImport = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.labExport = New System.Windows.Forms.ToolStripLabel()
        Me.lstModulesExport = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.butSettings = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxShowNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowID = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowAxis = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowReference = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowNominal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowUT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowLT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowMeasured = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowDeviation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowOOT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowTUS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowCRI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowText1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.butSelectAllInspection = New System.Windows.Forms.ToolStripButton()
        Me.toolstripInspMerge = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.labPrinterName = New System.Windows.Forms.ToolStripLabel()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.PCDBatchDS = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.MenuStrip1.SuspendLayout
        Me.StatusStrip1.SuspendLayout
        Me.ToolStripImport.SuspendLayout
        CType(Me.DataGridView1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ContextMenuStrip1.SuspendLayout
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitContainer1.Panel1.SuspendLayout
        Me.SplitContainer1.Panel2.SuspendLayout
        Me.SplitContainer1.SuspendLayout
        Me.TableLayoutPanel2.SuspendLayout
        Me.ToolStrip1.SuspendLayout
        Me.ToolStrip2.SuspendLayout
        Me.TableLayoutPanel3.SuspendLayout
        Me.ToolStrip3.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabPage1.SuspendLayout
        CType(Me.DataGridView2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage2.SuspendLayout
        Me.ToolStrip4.SuspendLayout
        CType(Me.PCDBatchDS,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.DataTable1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.FilterToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1139, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveInspectionsToolStripMenuItem, Me.LoadInspectionsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveInspectionsToolStripMenuItem
        '
        Me.SaveInspectionsToolStripMenuItem.Name = "SaveInspectionsToolStripMenuItem"
        Me.SaveInspectionsToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SaveInspectionsToolStripMenuItem.Text = "Save Inspection(s)"
        '
        'LoadInspectionsToolStripMenuItem
        '
        Me.LoadInspectionsToolStripMenuItem.Name = "LoadInspectionsToolStripMenuItem"
        Me.LoadInspectionsToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.LoadInspectionsToolStripMenuItem.Text = "Load Inspection(s)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(168, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TracefieldsToolStripMenuItem, Me.DimensionsToolStripMenuItem, Me.ToolStripMenuItem2, Me.PreferencesToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'TracefieldsToolStripMenuItem
        '
        Me.TracefieldsToolStripMenuItem.Name = "TracefieldsToolStripMenuItem"
        Me.TracefieldsToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.TracefieldsToolStripMenuItem.Text = "Tracefields"
        '
        'DimensionsToolStripMenuItem
        '
        Me.DimensionsToolStripMenuItem.Name = "DimensionsToolStripMenuItem"
        Me.DimensionsToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.DimensionsToolStripMenuItem.Text = "Dimensions"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(141, 6)
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences..."
        '
        'FilterToolStripMenuItem
        '
        Me.FilterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnToleranceUsageToolStripMenuItem, Me.OnCriticityToolStripMenuItem})
        Me.FilterToolStripMenuItem.Name = "FilterToolStripMenuItem"
        Me.FilterToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.FilterToolStripMenuItem.Text = "Manipulate"
        '
        'OnToleranceUsageToolStripMenuItem
        '
        Me.OnToleranceUsageToolStripMenuItem.Name = "OnToleranceUsageToolStripMenuItem"
        Me.OnToleranceUsageToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.OnToleranceUsageToolStripMenuItem.Text = "Filter"
        '
        'OnCriticityToolStripMenuItem
        '
        Me.OnCriticityToolStripMenuItem.Name = "OnCriticityToolStripMenuItem"
        Me.OnCriticityToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.OnCriticityToolStripMenuItem.Text = "Re-order"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformazioniSuToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'InformazioniSuToolStripMenuItem
        '
        Me.InformazioniSuToolStripMenuItem.Name = "InformazioniSuToolStripMenuItem"
        Me.InformazioniSuToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.InformazioniSuToolStripMenuItem.Text = "Informazioni su..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stLab1, Me.stLab2, Me.stLab3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 588)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1139, 24)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'stLab1
        '
        Me.stLab1.AutoSize = false
        Me.stLab1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stLab1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stLab1.Name = "stLab1"
        Me.stLab1.Size = New System.Drawing.Size(125, 19)
        Me.stLab1.Text = "ToolStripStatusLabel1"
        Me.stLab1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stLab2
        '
        Me.stLab2.AutoSize = false
        Me.stLab2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stLab2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stLab2.Name = "stLab2"
        Me.stLab2.Size = New System.Drawing.Size(600, 19)
        Me.stLab2.Text = "ToolStripStatusLabel1"
        Me.stLab2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stLab3
        '
        Me.stLab3.AutoSize = false
        Me.stLab3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stLab3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stLab3.Name = "stLab3"
        Me.stLab3.Size = New System.Drawing.Size(399, 19)
        Me.stLab3.Spring = true
        Me.stLab3.Text = "Northwind Metrology"
        Me.stLab3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripImport
        '
        Me.ToolStripImport.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripImport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButImportRun, Me.butExportRun, Me.ToolStripSeparator4, Me.labImport, Me.lstModulesImport, Me.ToolStripSeparator1, Me.labExport, Me.lstModulesExport, Me.ToolStripSeparator2, Me.butSettings})
        Me.ToolStripImport.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripImport.Name = "ToolStripImport"
        Me.ToolStripImport.Size = New System.Drawing.Size(1139, 39)
        Me.ToolStripImport.TabIndex = 5
        Me.ToolStripImport.Text = "ToolStrip1"
        '
        'ButImportRun
        '
        Me.ButImportRun.Image = CType(resources.GetObject("ButImportRun.Image"),System.Drawing.Image)
        Me.ButImportRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButImportRun.Name = "ButImportRun"
        Me.ButImportRun.Size = New System.Drawing.Size(95, 36)
        Me.ButImportRun.Text = "Importare"
        '
        'butExportRun
        '
        Me.butExportRun.Image = CType(resources.GetObject("butExportRun.Image"),System.Drawing.Image)
        Me.butExportRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butExportRun.Name = "butExportRun"
        Me.butExportRun.Size = New System.Drawing.Size(92, 36)
        Me.butExportRun.Text = "Esportare"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.AutoSize = false
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'labImport
        '
        Me.labImport.AutoSize = false
        Me.labImport.Name = "labImport"
        Me.labImport.Size = New System.Drawing.Size(100, 36)
        Me.labImport.Text = "Sorgente dati:"
        Me.labImport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstModulesImport
        '
        Me.lstModulesImport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstModulesImport.Name = "lstModulesImport"
        Me.lstModulesImport.Size = New System.Drawing.Size(121, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'labExport
        '
        Me.labExport.AutoSize = false
        Me.labExport.Name = "labExport"
        Me.labExport.Size = New System.Drawing.Size(100, 36)
        Me.labExport.Text = "Destinazione Dati:"
        '
        'lstModulesExport
        '
        Me.lstModulesExport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstModulesExport.Name = "lstModulesExport"
        Me.lstModulesExport.Size = New System.Drawing.Size(121, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'butSettings
        '
        Me.butSettings.Image = CType(resources.GetObject("butSettings.Image"),System.Drawing.Image)
        Me.butSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSettings.Name = "butSettings"
        Me.butSettings.Size = New System.Drawing.Size(140, 36)
        Me.butSettings.Text = "Preferenze e utility"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = false
        Me.DataGridView1.AllowUserToDeleteRows = false
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 280)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(333, 211)
        Me.DataGridView1.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxShowNumber, Me.ctxShowID, Me.ctxShowName, Me.ctxShowAxis, Me.ctxShowReference, Me.ctxShowNominal, Me.ctxShowUT, Me.ctxShowLT, Me.ctxShowMeasured, Me.ctxShowDeviation, Me.ctxShowOOT, Me.ctxShowGraph, Me.ctxShowTUS, Me.ctxShowCRI, Me.ctxShowText1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(161, 334)
        '
        'ctxShowNumber
        '
        Me.ctxShowNumber.Name = "ctxShowNumber"
        Me.ctxShowNumber.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowNumber.Text = "Show Count"
        '
        'ctxShowID
        '
        Me.ctxShowID.Name = "ctxShowID"
        Me.ctxShowID.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowID.Text = "Show ID"
        '
        'ctxShowName
        '
        Me.ctxShowName.Name = "ctxShowName"
        Me.ctxShowName.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowName.Text = "Show Name"
        '
        'ctxShowAxis
        '
        Me.ctxShowAxis.Name = "ctxShowAxis"
        Me.ctxShowAxis.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowAxis.Text = "Show Axis"
        '
        'ctxShowReference
        '
        Me.ctxShowReference.Name = "ctxShowReference"
        Me.ctxShowReference.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowReference.Text = "Show Reference"
        '
        'ctxShowNominal
        '
        Me.ctxShowNominal.Name = "ctxShowNominal"
        Me.ctxShowNominal.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowNominal.Text = "Show Nominal"
        '
        'ctxShowUT
        '
        Me.ctxShowUT.Name = "ctxShowUT"
        Me.ctxShowUT.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowUT.Text = "Show UT"
        '
        'ctxShowLT
        '
        Me.ctxShowLT.Name = "ctxShowLT"
        Me.ctxShowLT.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowLT.Text = "Show LT"
        '
        'ctxShowMeasured
        '
        Me.ctxShowMeasured.Name = "ctxShowMeasured"
        Me.ctxShowMeasured.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowMeasured.Text = "Show Measured"
        '
        'ctxShowDeviation
        '
        Me.ctxShowDeviation.Name = "ctxShowDeviation"
        Me.ctxShowDeviation.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowDeviation.Text = "Show Deviation"
        '
        'ctxShowOOT
        '
        Me.ctxShowOOT.Name = "ctxShowOOT"
        Me.ctxShowOOT.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowOOT.Text = "Show OOT"
        '
        'ctxShowGraph
        '
        Me.ctxShowGraph.Name = "ctxShowGraph"
        Me.ctxShowGraph.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowGraph.Text = "Show Graph"
        '
        'ctxShowTUS
        '
        Me.ctxShowTUS.Name = "ctxShowTUS"
        Me.ctxShowTUS.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowTUS.Text = "Show Tol. Usage"
        '
        'ctxShowCRI
        '
        Me.ctxShowCRI.Name = "ctxShowCRI"
        Me.ctxShowCRI.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowCRI.Text = "Show Criticity"
        '
        'ctxShowText1
        '
        Me.ctxShowText1.Name = "ctxShowText1"
        Me.ctxShowText1.Size = New System.Drawing.Size(160, 22)
        Me.ctxShowText1.Text = "Show Comment"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 63)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer1.Size = New System.Drawing.Size(1139, 525)
        Me.SplitContainer1.SplitterDistance = 339
        Me.SplitContainer1.TabIndex = 8
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel2.Controls.Add(Me.DataGridView1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TreeView1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip2, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(339, 525)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TreeView1
        '
        Me.TreeView1.CheckBoxes = true
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TreeView1.Location = New System.Drawing.Point(3, 33)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(333, 211)
        Me.TreeView1.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator6, Me.Label3, Me.ToolStripSeparator5, Me.butSelectAllInspection, Me.toolstripInspMerge})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(339, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 22)
        Me.Label3.Text = "Inspections"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'butSelectAllInspection
        '
        Me.butSelectAllInspection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butSelectAllInspection.Image = CType(resources.GetObject("butSelectAllInspection.Image"),System.Drawing.Image)
        Me.butSelectAllInspection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSelectAllInspection.Name = "butSelectAllInspection"
        Me.butSelectAllInspection.Size = New System.Drawing.Size(23, 22)
        Me.butSelectAllInspection.Text = "ToolStripButton1"
        Me.butSelectAllInspection.ToolTipText = "Delete inspections"
        '
        'toolstripInspMerge
        '
        Me.toolstripInspMerge.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolstripInspMerge.Image = CType(resources.GetObject("toolstripInspMerge.Image"),System.Drawing.Image)
        Me.toolstripInspMerge.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolstripInspMerge.Name = "toolstripInspMerge"
        Me.toolstripInspMerge.Size = New System.Drawing.Size(23, 22)
        Me.toolstripInspMerge.Text = "Merge"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.Label1, Me.ToolStripSeparator7})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 247)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(339, 25)
        Me.ToolStrip2.TabIndex = 6
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 22)
        Me.Label1.Text = "Tracefields"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(796, 525)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator8, Me.Label2, Me.ToolStripSeparator9})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(796, 25)
        Me.ToolStrip3.TabIndex = 4
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 22)
        Me.Label2.Text = "Dimensioni"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 33)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(790, 459)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(782, 433)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Grid"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = false
        Me.DataGridView2.AllowUserToDeleteRows = false
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView2.Name = "DataGridView2"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.Size = New System.Drawing.Size(776, 427)
        Me.DataGridView2.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ToolStrip4)
        Me.TabPage2.Controls.Add(Me.PrintPreviewControl1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(782, 433)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Page"
        Me.TabPage2.UseVisualStyleBackColor = true
        '
        'ToolStrip4
        '
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator10, Me.ToolStripButton3, Me.labPrinterName})
        Me.ToolStrip4.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(776, 39)
        Me.ToolStrip4.TabIndex = 8
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"),System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Page Down"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"),System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.Text = "Page Up"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"),System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.Text = "Print on Default printer"
        '
        'labPrinterName
        '
        Me.labPrinterName.Name = "labPrinterName"
        Me.labPrinterName.Size = New System.Drawing.Size(22, 36)
        Me.labPrinterName.Text = "---"
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(6, 45)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(770, 382)
        Me.PrintPreviewControl1.TabIndex = 0
        '
        'PCDBatchDS
        '
        Me.PCDBatchDS.DataSetName = "NewDataSet"
        Me.PCDBatchDS.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "FileName"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1139, 612)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStripImport)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FlexReport 2.0"
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        Me.ToolStripImport.ResumeLayout(false)
        Me.ToolStripImport.PerformLayout
        CType(Me.DataGridView1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ContextMenuStrip1.ResumeLayout(false)
        Me.SplitContainer1.Panel1.ResumeLayout(false)
        Me.SplitContainer1.Panel2.ResumeLayout(false)
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainer1.ResumeLayout(false)
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.TableLayoutPanel2.PerformLayout
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.ToolStrip2.ResumeLayout(false)
        Me.ToolStrip2.PerformLayout
        Me.TableLayoutPanel3.ResumeLayout(false)
        Me.TableLayoutPanel3.PerformLayout
        Me.ToolStrip3.ResumeLayout(false)
        Me.ToolStrip3.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        CType(Me.DataGridView2,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage2.ResumeLayout(false)
        Me.TabPage2.PerformLayout
        Me.ToolStrip4.ResumeLayout(false)
        Me.ToolStrip4.PerformLayout
        CType(Me.PCDBatchDS,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.DataTable1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
