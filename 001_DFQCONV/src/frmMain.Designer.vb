<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.labStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.butStartStop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.comboMonitorMode = New System.Windows.Forms.ToolStripComboBox()
        Me.DataSet1 = New System.Data.DataSet()
        Me.MData = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.butFolderSource = New System.Windows.Forms.Button()
        Me.txtFolderSource = New System.Windows.Forms.TextBox()
        Me.labFolderSource = New System.Windows.Forms.Label()
        Me.butFolderMoveTo = New System.Windows.Forms.Button()
        Me.txtFolderMoveTo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labCommandString = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtCommandString = New System.Windows.Forms.TextBox()
        Me.labFolderFNPattern = New System.Windows.Forms.Label()
        Me.txtFolderFNPattern = New System.Windows.Forms.TextBox()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 293)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(715, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'labStatus
        '
        Me.labStatus.Name = "labStatus"
        Me.labStatus.Size = New System.Drawing.Size(96, 17)
        Me.labStatus.Text = "Status : Listening"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butStartStop, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.comboMonitorMode})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(715, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'butStartStop
        '
        Me.butStartStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butStartStop.Name = "butStartStop"
        Me.butStartStop.Size = New System.Drawing.Size(86, 22)
        Me.butStartStop.Text = "Stop Listening"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(112, 22)
        Me.ToolStripLabel1.Text = "Monitor file mode : "
        '
        'comboMonitorMode
        '
        Me.comboMonitorMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboMonitorMode.Name = "comboMonitorMode"
        Me.comboMonitorMode.Size = New System.Drawing.Size(121, 25)
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.MData})
        '
        'MData
        '
        Me.MData.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8})
        Me.MData.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "DimName"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Axis"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Nom"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "UT"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "LT"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "Mea"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "IsUnilateral"
        Me.DataColumn7.DataType = GetType(Boolean)
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "MeasQuantity"
        Me.DataColumn8.DataType = GetType(Short)
        '
        'butFolderSource
        '
        Me.butFolderSource.Location = New System.Drawing.Point(667, 64)
        Me.butFolderSource.Name = "butFolderSource"
        Me.butFolderSource.Size = New System.Drawing.Size(36, 20)
        Me.butFolderSource.TabIndex = 11
        Me.butFolderSource.Text = "..."
        Me.butFolderSource.UseVisualStyleBackColor = True
        '
        'txtFolderSource
        '
        Me.txtFolderSource.Location = New System.Drawing.Point(11, 65)
        Me.txtFolderSource.Name = "txtFolderSource"
        Me.txtFolderSource.Size = New System.Drawing.Size(636, 20)
        Me.txtFolderSource.TabIndex = 10
        '
        'labFolderSource
        '
        Me.labFolderSource.AutoSize = True
        Me.labFolderSource.Location = New System.Drawing.Point(12, 47)
        Me.labFolderSource.Name = "labFolderSource"
        Me.labFolderSource.Size = New System.Drawing.Size(73, 13)
        Me.labFolderSource.TabIndex = 9
        Me.labFolderSource.Text = "Source Folder"
        '
        'butFolderMoveTo
        '
        Me.butFolderMoveTo.Location = New System.Drawing.Point(667, 170)
        Me.butFolderMoveTo.Name = "butFolderMoveTo"
        Me.butFolderMoveTo.Size = New System.Drawing.Size(36, 20)
        Me.butFolderMoveTo.TabIndex = 14
        Me.butFolderMoveTo.Text = "..."
        Me.butFolderMoveTo.UseVisualStyleBackColor = True
        '
        'txtFolderMoveTo
        '
        Me.txtFolderMoveTo.Location = New System.Drawing.Point(11, 171)
        Me.txtFolderMoveTo.Name = "txtFolderMoveTo"
        Me.txtFolderMoveTo.Size = New System.Drawing.Size(636, 20)
        Me.txtFolderMoveTo.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 153)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Move to Folder"
        '
        'labCommandString
        '
        Me.labCommandString.AutoSize = True
        Me.labCommandString.Location = New System.Drawing.Point(12, 205)
        Me.labCommandString.Name = "labCommandString"
        Me.labCommandString.Size = New System.Drawing.Size(159, 13)
        Me.labCommandString.TabIndex = 15
        Me.labCommandString.Text = "FlexReport command arguments"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(283, 256)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 34)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Save Settings"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtCommandString
        '
        Me.txtCommandString.Location = New System.Drawing.Point(11, 223)
        Me.txtCommandString.Name = "txtCommandString"
        Me.txtCommandString.Size = New System.Drawing.Size(636, 20)
        Me.txtCommandString.TabIndex = 16
        '
        'labFolderFNPattern
        '
        Me.labFolderFNPattern.AutoSize = True
        Me.labFolderFNPattern.Location = New System.Drawing.Point(12, 98)
        Me.labFolderFNPattern.Name = "labFolderFNPattern"
        Me.labFolderFNPattern.Size = New System.Drawing.Size(88, 13)
        Me.labFolderFNPattern.TabIndex = 18
        Me.labFolderFNPattern.Text = "File name pattern"
        '
        'txtFolderFNPattern
        '
        Me.txtFolderFNPattern.Location = New System.Drawing.Point(11, 114)
        Me.txtFolderFNPattern.Name = "txtFolderFNPattern"
        Me.txtFolderFNPattern.Size = New System.Drawing.Size(197, 20)
        Me.txtFolderFNPattern.TabIndex = 19
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(715, 315)
        Me.Controls.Add(Me.txtFolderFNPattern)
        Me.Controls.Add(Me.labFolderFNPattern)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtCommandString)
        Me.Controls.Add(Me.labCommandString)
        Me.Controls.Add(Me.butFolderMoveTo)
        Me.Controls.Add(Me.txtFolderMoveTo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butFolderSource)
        Me.Controls.Add(Me.txtFolderSource)
        Me.Controls.Add(Me.labFolderSource)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "FlexReport2 - File Monitor"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents butStartStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents labStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents MData As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents butFolderSource As System.Windows.Forms.Button
    Friend WithEvents txtFolderSource As System.Windows.Forms.TextBox
    Friend WithEvents labFolderSource As System.Windows.Forms.Label
    Friend WithEvents butFolderMoveTo As System.Windows.Forms.Button
    Friend WithEvents txtFolderMoveTo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labCommandString As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comboMonitorMode As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents txtCommandString As System.Windows.Forms.TextBox
    Friend WithEvents labFolderFNPattern As System.Windows.Forms.Label
    Friend WithEvents txtFolderFNPattern As System.Windows.Forms.TextBox

End Class
