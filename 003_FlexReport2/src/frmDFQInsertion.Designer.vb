<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDFQInsertion
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDFQInsertion))
        Me.MeasDataGridView = New System.Windows.Forms.DataGridView()
        Me.FeaturesGridView = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.butFail = New System.Windows.Forms.Button()
        Me.butPass = New System.Windows.Forms.Button()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.labTool = New System.Windows.Forms.ToolStripLabel()
        Me.comboTool = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.labSize = New System.Windows.Forms.Label()
        Me.labFase = New System.Windows.Forms.Label()
        Me.LabMode = New System.Windows.Forms.Label()
        Me.LabOrder = New System.Windows.Forms.Label()
        Me.LabP1 = New System.Windows.Forms.Label()
        Me.LabP2 = New System.Windows.Forms.Label()
        Me.LabP3 = New System.Windows.Forms.Label()
        Me.labName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.MeasDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FeaturesGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MeasDataGridView
        '
        Me.MeasDataGridView.AllowUserToAddRows = False
        Me.MeasDataGridView.AllowUserToDeleteRows = False
        Me.MeasDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.MeasDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MeasDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MeasDataGridView.Location = New System.Drawing.Point(4, 105)
        Me.MeasDataGridView.Name = "MeasDataGridView"
        Me.MeasDataGridView.ReadOnly = True
        Me.MeasDataGridView.RowTemplate.Height = 35
        Me.MeasDataGridView.Size = New System.Drawing.Size(263, 320)
        Me.MeasDataGridView.TabIndex = 14
        '
        'FeaturesGridView
        '
        Me.FeaturesGridView.AllowUserToAddRows = False
        Me.FeaturesGridView.AllowUserToDeleteRows = False
        Me.FeaturesGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.FeaturesGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FeaturesGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FeaturesGridView.Location = New System.Drawing.Point(544, 105)
        Me.FeaturesGridView.Name = "FeaturesGridView"
        Me.FeaturesGridView.ReadOnly = True
        Me.FeaturesGridView.RowTemplate.Height = 35
        Me.FeaturesGridView.Size = New System.Drawing.Size(443, 320)
        Me.FeaturesGridView.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.butFail)
        Me.Panel1.Controls.Add(Me.butPass)
        Me.Panel1.Controls.Add(Me.txtInput)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(263, 94)
        Me.Panel1.TabIndex = 0
        '
        'butFail
        '
        Me.butFail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butFail.Image = CType(resources.GetObject("butFail.Image"), System.Drawing.Image)
        Me.butFail.Location = New System.Drawing.Point(134, 4)
        Me.butFail.Name = "butFail"
        Me.butFail.Size = New System.Drawing.Size(109, 88)
        Me.butFail.TabIndex = 2
        Me.butFail.UseVisualStyleBackColor = True
        '
        'butPass
        '
        Me.butPass.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butPass.Image = CType(resources.GetObject("butPass.Image"), System.Drawing.Image)
        Me.butPass.Location = New System.Drawing.Point(19, 4)
        Me.butPass.Name = "butPass"
        Me.butPass.Size = New System.Drawing.Size(109, 88)
        Me.butPass.TabIndex = 1
        Me.butPass.UseVisualStyleBackColor = True
        '
        'txtInput
        '
        Me.txtInput.AcceptsTab = True
        Me.txtInput.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInput.Location = New System.Drawing.Point(19, 19)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(177, 62)
        Me.txtInput.TabIndex = 0
        Me.txtInput.Text = "0.000"
        Me.txtInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(202, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 62)
        Me.Button1.TabIndex = 12
        Me.Button1.TabStop = False
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.labTool, Me.comboTool, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(991, 64)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(186, 61)
        Me.ToolStripButton2.Text = "Esci dalla schermata"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = "Esce dalal schermata e torna all'elenco ordini"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 64)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(145, 61)
        Me.ToolStripButton1.Text = "Cancella valore"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 64)
        '
        'labTool
        '
        Me.labTool.Name = "labTool"
        Me.labTool.Size = New System.Drawing.Size(108, 61)
        Me.labTool.Text = "Strumento :"
        '
        'comboTool
        '
        Me.comboTool.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTool.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboTool.Name = "comboTool"
        Me.comboTool.Size = New System.Drawing.Size(200, 64)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 64)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(175, 61)
        Me.ToolStripButton3.Text = "Gestione strumenti"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.27273!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.27273!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.45454!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FeaturesGridView, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.MeasDataGridView, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.labSize, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.labFase, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabMode, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabOrder, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabP1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabP2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabP3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.labName, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 64)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(991, 551)
        Me.TableLayoutPanel2.TabIndex = 19
        '
        'labSize
        '
        Me.labSize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.labSize.AutoSize = True
        Me.labSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSize.Location = New System.Drawing.Point(97, 508)
        Me.labSize.Name = "labSize"
        Me.labSize.Size = New System.Drawing.Size(77, 24)
        Me.labSize.TabIndex = 21
        Me.labSize.Text = "LabSize"
        '
        'labFase
        '
        Me.labFase.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.labFase.AutoSize = True
        Me.labFase.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFase.Location = New System.Drawing.Point(724, 447)
        Me.labFase.Name = "labFase"
        Me.labFase.Size = New System.Drawing.Size(83, 24)
        Me.labFase.TabIndex = 19
        Me.labFase.Text = "LabFase"
        '
        'LabMode
        '
        Me.LabMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMode.AutoSize = True
        Me.LabMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMode.Location = New System.Drawing.Point(720, 508)
        Me.LabMode.Name = "LabMode"
        Me.LabMode.Size = New System.Drawing.Size(90, 24)
        Me.LabMode.TabIndex = 20
        Me.LabMode.Text = "LabMode"
        '
        'LabOrder
        '
        Me.LabOrder.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabOrder.AutoSize = True
        Me.LabOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabOrder.Location = New System.Drawing.Point(720, 39)
        Me.LabOrder.Name = "LabOrder"
        Me.LabOrder.Size = New System.Drawing.Size(90, 24)
        Me.LabOrder.TabIndex = 18
        Me.LabOrder.Text = "LabOrder"
        '
        'LabP1
        '
        Me.LabP1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabP1.AutoSize = True
        Me.LabP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabP1.Location = New System.Drawing.Point(374, 39)
        Me.LabP1.Name = "LabP1"
        Me.LabP1.Size = New System.Drawing.Size(63, 24)
        Me.LabP1.TabIndex = 23
        Me.LabP1.Text = "LabP1"
        '
        'LabP2
        '
        Me.LabP2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabP2.AutoSize = True
        Me.LabP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabP2.Location = New System.Drawing.Point(374, 447)
        Me.LabP2.Name = "LabP2"
        Me.LabP2.Size = New System.Drawing.Size(63, 24)
        Me.LabP2.TabIndex = 22
        Me.LabP2.Text = "LabP2"
        '
        'LabP3
        '
        Me.LabP3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabP3.AutoSize = True
        Me.LabP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabP3.Location = New System.Drawing.Point(374, 508)
        Me.LabP3.Name = "LabP3"
        Me.LabP3.Size = New System.Drawing.Size(63, 24)
        Me.LabP3.TabIndex = 24
        Me.LabP3.Text = "LabP3"
        '
        'labName
        '
        Me.labName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labName.Location = New System.Drawing.Point(4, 429)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(263, 60)
        Me.labName.TabIndex = 25
        Me.labName.Text = "Label1"
        Me.labName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(274, 105)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(263, 320)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(255, 152)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 64)
        '
        'frmDFQInsertion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(991, 615)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDFQInsertion"
        Me.Text = "Inserimento dati"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.MeasDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FeaturesGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MeasDataGridView As DataGridView
    Friend WithEvents FeaturesGridView As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtInput As TextBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Button1 As Button
    Friend WithEvents labFase As Label
    Friend WithEvents LabMode As Label
    Friend WithEvents LabOrder As Label
    Friend WithEvents labSize As Label
    Friend WithEvents butPass As Button
    Friend WithEvents butFail As Button
    Friend WithEvents LabP1 As Label
    Friend WithEvents LabP2 As Label
    Friend WithEvents LabP3 As Label
    Friend WithEvents labName As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents labTool As ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents Timer1 As Timer
    Friend WithEvents comboTool As ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
End Class
