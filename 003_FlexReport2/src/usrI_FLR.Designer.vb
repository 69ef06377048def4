<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrI_FLR
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrI_FLR))
        Me.labTitle = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.labTF = New System.Windows.Forms.Label()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.FLRTraceFieldsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TraceFieldsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QDASKFieldDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.DarkCyan
        Me.labTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.labTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.Location = New System.Drawing.Point(0, 0)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(860, 30)
        Me.labTitle.TabIndex = 54
        Me.labTitle.Text = "FLR Database import"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butSave})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 411)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(860, 39)
        Me.ToolStrip2.TabIndex = 55
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'butSave
        '
        Me.butSave.AutoSize = False
        Me.butSave.Image = CType(resources.GetObject("butSave.Image"), System.Drawing.Image)
        Me.butSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(120, 36)
        Me.butSave.Text = "Salva"
        '
        'labTF
        '
        Me.labTF.AutoSize = True
        Me.labTF.Location = New System.Drawing.Point(11, 61)
        Me.labTF.Name = "labTF"
        Me.labTF.Size = New System.Drawing.Size(146, 13)
        Me.labTF.TabIndex = 57
        Me.labTF.Text = "FLR Tracefileds interpretation"
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AutoGenerateColumns = False
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FLRTraceFieldsDataGridViewTextBoxColumn, Me.TraceFieldsDataGridViewTextBoxColumn, Me.QDASKFieldDataGridViewTextBoxColumn})
        Me.DataGridView3.DataMember = "Table1"
        Me.DataGridView3.DataSource = Me.DataSet1
        Me.DataGridView3.Location = New System.Drawing.Point(14, 86)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(370, 308)
        Me.DataGridView3.TabIndex = 56
        '
        'FLRTraceFieldsDataGridViewTextBoxColumn
        '
        Me.FLRTraceFieldsDataGridViewTextBoxColumn.DataPropertyName = "FLR Trace fields"
        Me.FLRTraceFieldsDataGridViewTextBoxColumn.HeaderText = "FLR Trace fields"
        Me.FLRTraceFieldsDataGridViewTextBoxColumn.Name = "FLRTraceFieldsDataGridViewTextBoxColumn"
        '
        'TraceFieldsDataGridViewTextBoxColumn
        '
        Me.TraceFieldsDataGridViewTextBoxColumn.DataPropertyName = "Trace fields"
        Me.TraceFieldsDataGridViewTextBoxColumn.HeaderText = "Trace fields"
        Me.TraceFieldsDataGridViewTextBoxColumn.Name = "TraceFieldsDataGridViewTextBoxColumn"
        '
        'QDASKFieldDataGridViewTextBoxColumn
        '
        Me.QDASKFieldDataGridViewTextBoxColumn.DataPropertyName = "Q-DAS K field"
        Me.QDASKFieldDataGridViewTextBoxColumn.HeaderText = "Q-DAS K field"
        Me.QDASKFieldDataGridViewTextBoxColumn.Name = "QDASKFieldDataGridViewTextBoxColumn"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "FLR Trace filed"
        Me.DataColumn1.ColumnName = "FLR Trace fields"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Trace field"
        Me.DataColumn2.ColumnName = "Trace fields"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Q-DAS K field"
        '
        'usrI_FLR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.labTF)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.labTitle)
        Me.Name = "usrI_FLR"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents labTitle As Label
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents butSave As ToolStripButton
    Friend WithEvents labTF As Label
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents DataSet1 As DataSet
    Friend WithEvents DataTable1 As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents FLRTraceFieldsDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TraceFieldsDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents QDASKFieldDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DataColumn3 As DataColumn
End Class
