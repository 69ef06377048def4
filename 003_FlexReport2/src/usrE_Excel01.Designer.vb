<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrE_Excel01
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrE_Excel01))
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.butSheetDims = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.labFilter = New System.Windows.Forms.ToolStripLabel()
        Me.comboFilter = New System.Windows.Forms.ToolStripComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.butSheetTFs = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtModelName = New System.Windows.Forms.TextBox()
        Me.labModelName = New System.Windows.Forms.Label()
        Me.comboMaxExpand = New System.Windows.Forms.ComboBox()
        Me.labMaxExpand = New System.Windows.Forms.Label()
        Me.comboDecimals = New System.Windows.Forms.ComboBox()
        Me.comboWrtMode = New System.Windows.Forms.ComboBox()
        Me.labWrtMode = New System.Windows.Forms.Label()
        Me.labDecimals = New System.Windows.Forms.Label()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butOpen = New System.Windows.Forms.ToolStripButton()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.butRefresh = New System.Windows.Forms.ToolStripButton()
        Me.butRegenerate = New System.Windows.Forms.ToolStripButton()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Location = New System.Drawing.Point(1, 33)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(859, 375)
        Me.TabControl2.TabIndex = 15
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.ToolStrip1)
        Me.TabPage6.Controls.Add(Me.DataGridView1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(851, 349)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Dimensioni"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butSheetDims, Me.ToolStripSeparator2, Me.labFilter, Me.comboFilter})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(845, 39)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'butSheetDims
        '
        Me.butSheetDims.Image = CType(resources.GetObject("butSheetDims.Image"), System.Drawing.Image)
        Me.butSheetDims.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSheetDims.Name = "butSheetDims"
        Me.butSheetDims.Size = New System.Drawing.Size(121, 36)
        Me.butSheetDims.Text = "Assegna foglio"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'labFilter
        '
        Me.labFilter.Name = "labFilter"
        Me.labFilter.Size = New System.Drawing.Size(114, 36)
        Me.labFilter.Text = "Colonne visualizzate"
        '
        'comboFilter
        '
        Me.comboFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboFilter.Name = "comboFilter"
        Me.comboFilter.Size = New System.Drawing.Size(121, 39)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(7, 45)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(834, 301)
        Me.DataGridView1.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.ToolStrip3)
        Me.TabPage7.Controls.Add(Me.DataGridView2)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(851, 349)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Campi di tracciamento"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butSheetTFs})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(845, 39)
        Me.ToolStrip3.TabIndex = 1
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'butSheetTFs
        '
        Me.butSheetTFs.Image = CType(resources.GetObject("butSheetTFs.Image"), System.Drawing.Image)
        Me.butSheetTFs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSheetTFs.Name = "butSheetTFs"
        Me.butSheetTFs.Size = New System.Drawing.Size(121, 36)
        Me.butSheetTFs.Text = "Assegna foglio"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(7, 43)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(838, 303)
        Me.DataGridView2.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Button1)
        Me.TabPage8.Controls.Add(Me.txtModelName)
        Me.TabPage8.Controls.Add(Me.labModelName)
        Me.TabPage8.Controls.Add(Me.comboMaxExpand)
        Me.TabPage8.Controls.Add(Me.labMaxExpand)
        Me.TabPage8.Controls.Add(Me.comboDecimals)
        Me.TabPage8.Controls.Add(Me.comboWrtMode)
        Me.TabPage8.Controls.Add(Me.labWrtMode)
        Me.TabPage8.Controls.Add(Me.labDecimals)
        Me.TabPage8.Controls.Add(Me.DataGridView3)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(851, 349)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Altro"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(516, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(34, 20)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtModelName
        '
        Me.txtModelName.Location = New System.Drawing.Point(146, 18)
        Me.txtModelName.Name = "txtModelName"
        Me.txtModelName.Size = New System.Drawing.Size(362, 20)
        Me.txtModelName.TabIndex = 8
        '
        'labModelName
        '
        Me.labModelName.AutoSize = True
        Me.labModelName.Location = New System.Drawing.Point(12, 25)
        Me.labModelName.Name = "labModelName"
        Me.labModelName.Size = New System.Drawing.Size(105, 13)
        Me.labModelName.TabIndex = 7
        Me.labModelName.Text = "Nome Modello XLSX"
        '
        'comboMaxExpand
        '
        Me.comboMaxExpand.FormattingEnabled = True
        Me.comboMaxExpand.Location = New System.Drawing.Point(146, 71)
        Me.comboMaxExpand.Name = "comboMaxExpand"
        Me.comboMaxExpand.Size = New System.Drawing.Size(80, 21)
        Me.comboMaxExpand.TabIndex = 6
        '
        'labMaxExpand
        '
        Me.labMaxExpand.AutoSize = True
        Me.labMaxExpand.Location = New System.Drawing.Point(12, 79)
        Me.labMaxExpand.Name = "labMaxExpand"
        Me.labMaxExpand.Size = New System.Drawing.Size(91, 13)
        Me.labMaxExpand.TabIndex = 5
        Me.labMaxExpand.Text = "Espandibilità max."
        '
        'comboDecimals
        '
        Me.comboDecimals.FormattingEnabled = True
        Me.comboDecimals.Location = New System.Drawing.Point(146, 98)
        Me.comboDecimals.Name = "comboDecimals"
        Me.comboDecimals.Size = New System.Drawing.Size(80, 21)
        Me.comboDecimals.TabIndex = 4
        '
        'comboWrtMode
        '
        Me.comboWrtMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboWrtMode.FormattingEnabled = True
        Me.comboWrtMode.Location = New System.Drawing.Point(146, 44)
        Me.comboWrtMode.Name = "comboWrtMode"
        Me.comboWrtMode.Size = New System.Drawing.Size(141, 21)
        Me.comboWrtMode.TabIndex = 3
        '
        'labWrtMode
        '
        Me.labWrtMode.AutoSize = True
        Me.labWrtMode.Location = New System.Drawing.Point(12, 52)
        Me.labWrtMode.Name = "labWrtMode"
        Me.labWrtMode.Size = New System.Drawing.Size(98, 13)
        Me.labWrtMode.TabIndex = 2
        Me.labWrtMode.Text = "Modalità di scrittura"
        '
        'labDecimals
        '
        Me.labDecimals.AutoSize = True
        Me.labDecimals.Location = New System.Drawing.Point(12, 106)
        Me.labDecimals.Name = "labDecimals"
        Me.labDecimals.Size = New System.Drawing.Size(90, 13)
        Me.labDecimals.TabIndex = 1
        Me.labDecimals.Text = "Decimali su Excel"
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(556, 24)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(248, 306)
        Me.DataGridView3.TabIndex = 0
        Me.DataGridView3.Visible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butOpen, Me.butSave, Me.butRefresh, Me.butRegenerate})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 411)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(860, 39)
        Me.ToolStrip2.TabIndex = 19
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'butOpen
        '
        Me.butOpen.AutoSize = False
        Me.butOpen.Image = CType(resources.GetObject("butOpen.Image"), System.Drawing.Image)
        Me.butOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butOpen.Name = "butOpen"
        Me.butOpen.Size = New System.Drawing.Size(140, 36)
        Me.butOpen.Text = "Carica Regole"
        '
        'butSave
        '
        Me.butSave.AutoSize = False
        Me.butSave.Image = CType(resources.GetObject("butSave.Image"), System.Drawing.Image)
        Me.butSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(140, 36)
        Me.butSave.Text = "Salva Regole"
        '
        'butRefresh
        '
        Me.butRefresh.AutoSize = False
        Me.butRefresh.Image = CType(resources.GetObject("butRefresh.Image"), System.Drawing.Image)
        Me.butRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(140, 36)
        Me.butRefresh.Text = "Aggiorna Regole"
        '
        'butRegenerate
        '
        Me.butRegenerate.AutoSize = False
        Me.butRegenerate.Image = CType(resources.GetObject("butRegenerate.Image"), System.Drawing.Image)
        Me.butRegenerate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butRegenerate.Name = "butRegenerate"
        Me.butRegenerate.Size = New System.Drawing.Size(140, 36)
        Me.butRegenerate.Text = "Rigenera Regole"
        Me.butRegenerate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.DarkCyan
        Me.labTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.labTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.ForeColor = System.Drawing.Color.White
        Me.labTitle.Location = New System.Drawing.Point(0, 0)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(860, 30)
        Me.labTitle.TabIndex = 20
        Me.labTitle.Text = "Impostazione per file delle regole (esportazione su Excel del tipo 01)"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem1.Text = "Cancella tutto"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem2.Text = "Assegna a tutti"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem3.Text = "Espandi in giù"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'usrE_Excel01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.TabControl2)
        Me.Name = "usrE_Excel01"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents butSheetDims As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents labFilter As ToolStripLabel
    Friend WithEvents comboFilter As ToolStripComboBox
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents butSheetTFs As ToolStripButton
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents butSave As ToolStripButton
    Friend WithEvents butRefresh As ToolStripButton
    Friend WithEvents butRegenerate As ToolStripButton
    Friend WithEvents labTitle As Label
    Friend WithEvents butOpen As ToolStripButton
    Friend WithEvents comboDecimals As ComboBox
    Friend WithEvents comboWrtMode As ComboBox
    Friend WithEvents labWrtMode As Label
    Friend WithEvents labDecimals As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents comboMaxExpand As ComboBox
    Friend WithEvents labMaxExpand As Label
    Friend WithEvents txtModelName As TextBox
    Friend WithEvents labModelName As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
End Class
