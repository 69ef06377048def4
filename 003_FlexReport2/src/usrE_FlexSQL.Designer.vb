<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrE_FlexSQL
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrE_FlexSQL))
        Me.labTitle = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.labConnString = New System.Windows.Forms.Label()
        Me.txtConnString = New System.Windows.Forms.TextBox()
        Me.butInit = New System.Windows.Forms.Button()
        Me.butConnect = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.labInsp = New System.Windows.Forms.Label()
        Me.labMeas = New System.Windows.Forms.Label()
        Me.butSaveSQL = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.labTF = New System.Windows.Forms.Label()
        Me.DataSet1 = New System.Data.DataSet()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.labTitle.TabIndex = 22
        Me.labTitle.Text = "Export in SQL"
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
        Me.ToolStrip2.TabIndex = 33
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
        'labConnString
        '
        Me.labConnString.AutoSize = True
        Me.labConnString.Location = New System.Drawing.Point(6, 9)
        Me.labConnString.Name = "labConnString"
        Me.labConnString.Size = New System.Drawing.Size(91, 13)
        Me.labConnString.TabIndex = 34
        Me.labConnString.Text = "Connection String"
        '
        'txtConnString
        '
        Me.txtConnString.Location = New System.Drawing.Point(194, 6)
        Me.txtConnString.Name = "txtConnString"
        Me.txtConnString.Size = New System.Drawing.Size(649, 20)
        Me.txtConnString.TabIndex = 35
        '
        'butInit
        '
        Me.butInit.Location = New System.Drawing.Point(717, 32)
        Me.butInit.Name = "butInit"
        Me.butInit.Size = New System.Drawing.Size(126, 33)
        Me.butInit.TabIndex = 36
        Me.butInit.Text = "Tables Initialization"
        Me.butInit.UseVisualStyleBackColor = True
        '
        'butConnect
        '
        Me.butConnect.Location = New System.Drawing.Point(6, 32)
        Me.butConnect.Name = "butConnect"
        Me.butConnect.Size = New System.Drawing.Size(126, 33)
        Me.butConnect.TabIndex = 37
        Me.butConnect.Text = "Connect"
        Me.butConnect.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(327, 99)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(516, 244)
        Me.DataGridView2.TabIndex = 39
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 99)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(315, 244)
        Me.DataGridView1.TabIndex = 38
        '
        'labInsp
        '
        Me.labInsp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labInsp.Location = New System.Drawing.Point(6, 68)
        Me.labInsp.Name = "labInsp"
        Me.labInsp.Size = New System.Drawing.Size(314, 26)
        Me.labInsp.TabIndex = 40
        Me.labInsp.Text = "Inspections"
        Me.labInsp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labMeas
        '
        Me.labMeas.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labMeas.Location = New System.Drawing.Point(327, 68)
        Me.labMeas.Name = "labMeas"
        Me.labMeas.Size = New System.Drawing.Size(516, 26)
        Me.labMeas.TabIndex = 41
        Me.labMeas.Text = "Measurements"
        Me.labMeas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butSaveSQL
        '
        Me.butSaveSQL.Location = New System.Drawing.Point(194, 32)
        Me.butSaveSQL.Name = "butSaveSQL"
        Me.butSaveSQL.Size = New System.Drawing.Size(126, 33)
        Me.butSaveSQL.TabIndex = 42
        Me.butSaveSQL.Text = "Send Current to SQL"
        Me.butSaveSQL.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 33)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(857, 375)
        Me.TabControl1.TabIndex = 43
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.labConnString)
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Controls.Add(Me.labMeas)
        Me.TabPage1.Controls.Add(Me.butSaveSQL)
        Me.TabPage1.Controls.Add(Me.labInsp)
        Me.TabPage1.Controls.Add(Me.butInit)
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.txtConnString)
        Me.TabPage1.Controls.Add(Me.butConnect)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(849, 349)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "SQL"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.labTF)
        Me.TabPage2.Controls.Add(Me.DataGridView3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(849, 349)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Trace fields"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(6, 35)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(315, 308)
        Me.DataGridView3.TabIndex = 39
        '
        'labTF
        '
        Me.labTF.AutoSize = True
        Me.labTF.Location = New System.Drawing.Point(3, 10)
        Me.labTF.Name = "labTF"
        Me.labTF.Size = New System.Drawing.Size(142, 13)
        Me.labTF.TabIndex = 40
        Me.labTF.Text = "Trace fields to Data columns"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'usrE_FlexSQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.labTitle)
        Me.Name = "usrE_FlexSQL"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents labTitle As Label
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents butSave As ToolStripButton
    Friend WithEvents labConnString As Label
    Friend WithEvents txtConnString As TextBox
    Friend WithEvents butInit As Button
    Friend WithEvents butConnect As Button
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents labInsp As Label
    Friend WithEvents labMeas As Label
    Friend WithEvents butSaveSQL As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents labTF As Label
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents DataSet1 As Data.DataSet
End Class
