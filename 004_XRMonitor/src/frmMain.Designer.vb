<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata tramite Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.labInfo = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lstDims2 = New System.Windows.Forms.ListBox()
        Me.labDimList = New System.Windows.Forms.Label()
        Me.lstDims = New System.Windows.Forms.ListBox()
        Me.Dimensione = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.labName2_2 = New System.Windows.Forms.Label()
        Me.labName1_2 = New System.Windows.Forms.Label()
        Me.pBoxR = New System.Windows.Forms.PictureBox()
        Me.labName2 = New System.Windows.Forms.Label()
        Me.labName1 = New System.Windows.Forms.Label()
        Me.pBoxX = New System.Windows.Forms.PictureBox()
        Me.pBoxXX = New System.Windows.Forms.PictureBox()
        Me.pBoxRR = New System.Windows.Forms.PictureBox()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataTable2 = New System.Data.DataTable()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.DataSet2 = New System.Data.DataSet()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.pBoxR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBoxX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBoxXX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBoxRR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 28)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1073, 59)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(118, 56)
        Me.ToolStripButton2.Text = "Seleziona FLR"
        Me.ToolStripButton2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 59)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(142, 56)
        Me.ToolStripButton3.Text = "Chiudi programma"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 59)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ModificaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1073, 28)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripMenuItem2, Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(46, 24)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.OpenToolStripMenuItem.Text = "Seleziona FLR"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 6)
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Image = CType(resources.GetObject("EsciToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'ModificaToolStripMenuItem
        '
        Me.ModificaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataBaseToolStripMenuItem})
        Me.ModificaToolStripMenuItem.Name = "ModificaToolStripMenuItem"
        Me.ModificaToolStripMenuItem.Size = New System.Drawing.Size(80, 24)
        Me.ModificaToolStripMenuItem.Text = "Modifica"
        '
        'DataBaseToolStripMenuItem
        '
        Me.DataBaseToolStripMenuItem.Image = CType(resources.GetObject("DataBaseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DataBaseToolStripMenuItem.Name = "DataBaseToolStripMenuItem"
        Me.DataBaseToolStripMenuItem.Size = New System.Drawing.Size(156, 24)
        Me.DataBaseToolStripMenuItem.Text = "Preferenze"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.labInfo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 87)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1073, 561)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'labInfo
        '
        Me.labInfo.AutoSize = True
        Me.labInfo.BackColor = System.Drawing.SystemColors.Info
        Me.labInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInfo.Location = New System.Drawing.Point(6, 0)
        Me.labInfo.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.labInfo.Name = "labInfo"
        Me.labInfo.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.labInfo.Size = New System.Drawing.Size(1061, 30)
        Me.labInfo.TabIndex = 3
        Me.labInfo.Text = "Nessun dato caricato..."
        Me.labInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 33)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer1.Size = New System.Drawing.Size(1067, 525)
        Me.SplitContainer1.SplitterDistance = 246
        Me.SplitContainer1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lstDims2, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.labDimList, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lstDims, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Dimensione, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(246, 525)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'lstDims2
        '
        Me.lstDims2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDims2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDims2.FormattingEnabled = True
        Me.lstDims2.ItemHeight = 20
        Me.lstDims2.Location = New System.Drawing.Point(4, 297)
        Me.lstDims2.Name = "lstDims2"
        Me.lstDims2.Size = New System.Drawing.Size(238, 224)
        Me.lstDims2.TabIndex = 8
        '
        'labDimList
        '
        Me.labDimList.AutoSize = True
        Me.labDimList.BackColor = System.Drawing.SystemColors.Control
        Me.labDimList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labDimList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDimList.Location = New System.Drawing.Point(4, 1)
        Me.labDimList.Name = "labDimList"
        Me.labDimList.Size = New System.Drawing.Size(238, 30)
        Me.labDimList.TabIndex = 2
        Me.labDimList.Text = "Dimensione 1"
        Me.labDimList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstDims
        '
        Me.lstDims.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDims.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDims.FormattingEnabled = True
        Me.lstDims.ItemHeight = 20
        Me.lstDims.Location = New System.Drawing.Point(4, 35)
        Me.lstDims.Name = "lstDims"
        Me.lstDims.Size = New System.Drawing.Size(238, 224)
        Me.lstDims.TabIndex = 5
        '
        'Dimensione
        '
        Me.Dimensione.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Dimensione.AutoSize = True
        Me.Dimensione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dimensione.Location = New System.Drawing.Point(70, 268)
        Me.Dimensione.Name = "Dimensione"
        Me.Dimensione.Size = New System.Drawing.Size(106, 20)
        Me.Dimensione.TabIndex = 7
        Me.Dimensione.Text = "Dimensione 2"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 229.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.labName2_2, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.labName1_2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.pBoxR, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.labName2, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.labName1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.pBoxX, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.pBoxXX, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.pBoxRR, 1, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(817, 525)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'labName2_2
        '
        Me.labName2_2.AutoSize = True
        Me.labName2_2.BackColor = System.Drawing.SystemColors.Control
        Me.labName2_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labName2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labName2_2.Location = New System.Drawing.Point(590, 263)
        Me.labName2_2.Name = "labName2_2"
        Me.labName2_2.Size = New System.Drawing.Size(223, 30)
        Me.labName2_2.TabIndex = 9
        Me.labName2_2.Text = "Percentuale conformità"
        Me.labName2_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labName1_2
        '
        Me.labName1_2.AutoSize = True
        Me.labName1_2.BackColor = System.Drawing.SystemColors.Control
        Me.labName1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labName1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labName1_2.Location = New System.Drawing.Point(590, 1)
        Me.labName1_2.Name = "labName1_2"
        Me.labName1_2.Size = New System.Drawing.Size(223, 30)
        Me.labName1_2.TabIndex = 8
        Me.labName1_2.Text = "Percentuale conformità"
        Me.labName1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pBoxR
        '
        Me.pBoxR.BackColor = System.Drawing.Color.White
        Me.pBoxR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBoxR.Location = New System.Drawing.Point(4, 297)
        Me.pBoxR.Name = "pBoxR"
        Me.pBoxR.Size = New System.Drawing.Size(579, 224)
        Me.pBoxR.TabIndex = 5
        Me.pBoxR.TabStop = False
        '
        'labName2
        '
        Me.labName2.AutoSize = True
        Me.labName2.BackColor = System.Drawing.SystemColors.Control
        Me.labName2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labName2.Location = New System.Drawing.Point(4, 263)
        Me.labName2.Name = "labName2"
        Me.labName2.Size = New System.Drawing.Size(579, 30)
        Me.labName2.TabIndex = 2
        Me.labName2.Text = "Andamento dimensione 2"
        Me.labName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labName1
        '
        Me.labName1.AutoSize = True
        Me.labName1.BackColor = System.Drawing.SystemColors.Control
        Me.labName1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labName1.Location = New System.Drawing.Point(4, 1)
        Me.labName1.Name = "labName1"
        Me.labName1.Size = New System.Drawing.Size(579, 30)
        Me.labName1.TabIndex = 3
        Me.labName1.Text = "Anadamento dimensione 1"
        Me.labName1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pBoxX
        '
        Me.pBoxX.BackColor = System.Drawing.Color.White
        Me.pBoxX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBoxX.Location = New System.Drawing.Point(4, 35)
        Me.pBoxX.Name = "pBoxX"
        Me.pBoxX.Size = New System.Drawing.Size(579, 224)
        Me.pBoxX.TabIndex = 4
        Me.pBoxX.TabStop = False
        '
        'pBoxXX
        '
        Me.pBoxXX.BackColor = System.Drawing.Color.White
        Me.pBoxXX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBoxXX.Location = New System.Drawing.Point(590, 35)
        Me.pBoxXX.Name = "pBoxXX"
        Me.pBoxXX.Size = New System.Drawing.Size(223, 224)
        Me.pBoxXX.TabIndex = 6
        Me.pBoxXX.TabStop = False
        '
        'pBoxRR
        '
        Me.pBoxRR.BackColor = System.Drawing.Color.White
        Me.pBoxRR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBoxRR.Location = New System.Drawing.Point(590, 297)
        Me.pBoxRR.Name = "pBoxRR"
        Me.pBoxRR.Size = New System.Drawing.Size(223, 224)
        Me.pBoxRR.TabIndex = 7
        Me.pBoxRR.TabStop = False
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1, Me.DataTable2})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Parametro"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Valore"
        '
        'DataTable2
        '
        Me.DataTable2.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn3, Me.DataColumn4})
        Me.DataTable2.TableName = "Table2"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Parametro"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "Valore"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        '
        'DataSet2
        '
        Me.DataSet2.DataSetName = "NewDataSet"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1073, 648)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "XRMonitor"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.pBoxR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBoxX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBoxXX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBoxRR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents EsciToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ModificaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataBaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents labDimList As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents labName2 As Label
    Friend WithEvents labName1 As Label
    Friend WithEvents labInfo As Label
    Friend WithEvents lstDims As ListBox
    Friend WithEvents pBoxR As PictureBox
    Friend WithEvents pBoxX As PictureBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Timer1 As Timer
    Friend WithEvents DataSet1 As DataSet
    Friend WithEvents DataTable1 As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents Dimensione As Label
    Friend WithEvents lstDims2 As ListBox
    Friend WithEvents DataTable2 As DataTable
    Friend WithEvents DataColumn3 As DataColumn
    Friend WithEvents DataColumn4 As DataColumn
    Friend WithEvents labName2_2 As Label
    Friend WithEvents labName1_2 As Label
    Friend WithEvents pBoxXX As PictureBox
    Friend WithEvents pBoxRR As PictureBox
    Friend WithEvents DataSet2 As DataSet
End Class
