<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDFQNewTask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDFQNewTask))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOrder = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.DataColumn9 = New System.Data.DataColumn()
        Me.GroupData = New System.Windows.Forms.GroupBox()
        Me.labP5 = New System.Windows.Forms.Label()
        Me.labP4 = New System.Windows.Forms.Label()
        Me.labP3 = New System.Windows.Forms.Label()
        Me.labP2 = New System.Windows.Forms.Label()
        Me.labP1 = New System.Windows.Forms.Label()
        Me.comboFase = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboMode = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInspPlan = New System.Windows.Forms.TextBox()
        Me.labInspPlan = New System.Windows.Forms.Label()
        Me.comboSize = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupData.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(827, 670)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(268, 54)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(6, 6)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(6)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(122, 42)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(140, 6)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(6)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(122, 42)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "Cancel"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.comboSize)
        Me.GroupBox4.Controls.Add(Me.txtInspPlan)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.labInspPlan)
        Me.GroupBox4.Controls.Add(Me.txtOrder)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.comboFase)
        Me.GroupBox4.Controls.Add(Me.ComboMode)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Size = New System.Drawing.Size(640, 221)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Dettagli"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 37)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 24)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Numero ordine"
        '
        'txtOrder
        '
        Me.txtOrder.Location = New System.Drawing.Point(220, 37)
        Me.txtOrder.Margin = New System.Windows.Forms.Padding(6)
        Me.txtOrder.Name = "txtOrder"
        Me.txtOrder.Size = New System.Drawing.Size(408, 29)
        Me.txtOrder.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(15, 248)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(6)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 35
        Me.DataGridView1.Size = New System.Drawing.Size(1089, 410)
        Me.DataGridView1.TabIndex = 5
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Number"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Reference"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Description"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "Nominal"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "LT"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "UT"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "Tool"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "IsAttribute"
        Me.DataColumn8.DataType = GetType(Boolean)
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "Quantity"
        '
        'GroupData
        '
        Me.GroupData.Controls.Add(Me.labP5)
        Me.GroupData.Controls.Add(Me.labP4)
        Me.GroupData.Controls.Add(Me.labP3)
        Me.GroupData.Controls.Add(Me.labP2)
        Me.GroupData.Controls.Add(Me.labP1)
        Me.GroupData.Location = New System.Drawing.Point(667, 15)
        Me.GroupData.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupData.Name = "GroupData"
        Me.GroupData.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupData.Size = New System.Drawing.Size(437, 221)
        Me.GroupData.TabIndex = 6
        Me.GroupData.TabStop = False
        Me.GroupData.Text = "Dati"
        '
        'labP5
        '
        Me.labP5.AutoSize = True
        Me.labP5.Location = New System.Drawing.Point(28, 185)
        Me.labP5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.labP5.Name = "labP5"
        Me.labP5.Size = New System.Drawing.Size(63, 24)
        Me.labP5.TabIndex = 4
        Me.labP5.Text = "LabP1"
        '
        'labP4
        '
        Me.labP4.AutoSize = True
        Me.labP4.Location = New System.Drawing.Point(28, 148)
        Me.labP4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.labP4.Name = "labP4"
        Me.labP4.Size = New System.Drawing.Size(63, 24)
        Me.labP4.TabIndex = 3
        Me.labP4.Text = "LabP1"
        '
        'labP3
        '
        Me.labP3.AutoSize = True
        Me.labP3.Location = New System.Drawing.Point(28, 111)
        Me.labP3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.labP3.Name = "labP3"
        Me.labP3.Size = New System.Drawing.Size(63, 24)
        Me.labP3.TabIndex = 2
        Me.labP3.Text = "LabP1"
        '
        'labP2
        '
        Me.labP2.AutoSize = True
        Me.labP2.Location = New System.Drawing.Point(28, 74)
        Me.labP2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.labP2.Name = "labP2"
        Me.labP2.Size = New System.Drawing.Size(63, 24)
        Me.labP2.TabIndex = 1
        Me.labP2.Text = "LabP1"
        '
        'labP1
        '
        Me.labP1.AutoSize = True
        Me.labP1.Location = New System.Drawing.Point(28, 37)
        Me.labP1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.labP1.Name = "labP1"
        Me.labP1.Size = New System.Drawing.Size(63, 24)
        Me.labP1.TabIndex = 0
        Me.labP1.Text = "LabP1"
        '
        'comboFase
        '
        Me.comboFase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboFase.FormattingEnabled = True
        Me.comboFase.Items.AddRange(New Object() {"Fase - 2003 ()"})
        Me.comboFase.Location = New System.Drawing.Point(220, 70)
        Me.comboFase.Margin = New System.Windows.Forms.Padding(6)
        Me.comboFase.Name = "comboFase"
        Me.comboFase.Size = New System.Drawing.Size(408, 32)
        Me.comboFase.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 74)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Fase"
        '
        'ComboMode
        '
        Me.ComboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMode.FormattingEnabled = True
        Me.ComboMode.Location = New System.Drawing.Point(220, 106)
        Me.ComboMode.Margin = New System.Windows.Forms.Padding(6)
        Me.ComboMode.Name = "ComboMode"
        Me.ComboMode.Size = New System.Drawing.Size(408, 32)
        Me.ComboMode.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 111)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Modo"
        '
        'txtInspPlan
        '
        Me.txtInspPlan.Location = New System.Drawing.Point(220, 178)
        Me.txtInspPlan.Margin = New System.Windows.Forms.Padding(6)
        Me.txtInspPlan.Name = "txtInspPlan"
        Me.txtInspPlan.Size = New System.Drawing.Size(408, 29)
        Me.txtInspPlan.TabIndex = 4
        Me.txtInspPlan.Text = "[File name]"
        '
        'labInspPlan
        '
        Me.labInspPlan.AutoSize = True
        Me.labInspPlan.Location = New System.Drawing.Point(11, 185)
        Me.labInspPlan.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.labInspPlan.Name = "labInspPlan"
        Me.labInspPlan.Size = New System.Drawing.Size(138, 24)
        Me.labInspPlan.TabIndex = 6
        Me.labInspPlan.Text = "Inspection Plan"
        '
        'comboSize
        '
        Me.comboSize.FormattingEnabled = True
        Me.comboSize.Location = New System.Drawing.Point(220, 142)
        Me.comboSize.Margin = New System.Windows.Forms.Padding(6)
        Me.comboSize.Name = "comboSize"
        Me.comboSize.Size = New System.Drawing.Size(408, 32)
        Me.comboSize.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 148)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Quantità Ordine"
        '
        'frmDFQNewTask
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1117, 746)
        Me.Controls.Add(Me.GroupData)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDFQNewTask"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inserire nuovo ordine"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupData.ResumeLayout(False)
        Me.GroupData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtOrder As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents GroupData As System.Windows.Forms.GroupBox
    Friend WithEvents labP5 As System.Windows.Forms.Label
    Friend WithEvents labP4 As System.Windows.Forms.Label
    Friend WithEvents labP3 As System.Windows.Forms.Label
    Friend WithEvents labP2 As System.Windows.Forms.Label
    Friend WithEvents labP1 As System.Windows.Forms.Label
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents comboSize As ComboBox
    Friend WithEvents txtInspPlan As TextBox
    Friend WithEvents labInspPlan As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents comboFase As ComboBox
    Friend WithEvents ComboMode As ComboBox
End Class
