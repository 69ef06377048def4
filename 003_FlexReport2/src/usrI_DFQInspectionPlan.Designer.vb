<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrI_DFQInspectionPlan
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
    'Può essere modificata in Strumenti di progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrI_DFQInspectionPlan))
        Me.butDFQName = New System.Windows.Forms.Button()
        Me.txtDFQPath = New System.Windows.Forms.TextBox()
        Me.labDFQPath = New System.Windows.Forms.Label()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtFase = New System.Windows.Forms.TextBox()
        Me.labFase = New System.Windows.Forms.Label()
        Me.txtModesK = New System.Windows.Forms.TextBox()
        Me.labModesK = New System.Windows.Forms.Label()
        Me.labModes = New System.Windows.Forms.Label()
        Me.txtModes = New System.Windows.Forms.TextBox()
        Me.labModesString = New System.Windows.Forms.Label()
        Me.txtModesString = New System.Windows.Forms.TextBox()
        Me.txtLotSizes = New System.Windows.Forms.TextBox()
        Me.labLotSizes = New System.Windows.Forms.Label()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'butDFQName
        '
        Me.butDFQName.Location = New System.Drawing.Point(588, 66)
        Me.butDFQName.Name = "butDFQName"
        Me.butDFQName.Size = New System.Drawing.Size(32, 20)
        Me.butDFQName.TabIndex = 31
        Me.butDFQName.Text = "..."
        Me.butDFQName.UseVisualStyleBackColor = True
        '
        'txtDFQPath
        '
        Me.txtDFQPath.Location = New System.Drawing.Point(142, 67)
        Me.txtDFQPath.Name = "txtDFQPath"
        Me.txtDFQPath.Size = New System.Drawing.Size(442, 20)
        Me.txtDFQPath.TabIndex = 30
        '
        'labDFQPath
        '
        Me.labDFQPath.AutoSize = True
        Me.labDFQPath.Location = New System.Drawing.Point(16, 73)
        Me.labDFQPath.Name = "labDFQPath"
        Me.labDFQPath.Size = New System.Drawing.Size(49, 13)
        Me.labDFQPath.TabIndex = 29
        Me.labDFQPath.Text = "Percorso"
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.DarkCyan
        Me.labTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.labTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.Location = New System.Drawing.Point(0, 0)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(860, 30)
        Me.labTitle.TabIndex = 28
        Me.labTitle.Text = "Impostazione Piani di ispezione"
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
        Me.ToolStrip2.TabIndex = 32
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
        'txtFase
        '
        Me.txtFase.Location = New System.Drawing.Point(142, 155)
        Me.txtFase.Name = "txtFase"
        Me.txtFase.Size = New System.Drawing.Size(98, 20)
        Me.txtFase.TabIndex = 34
        '
        'labFase
        '
        Me.labFase.AutoSize = True
        Me.labFase.Location = New System.Drawing.Point(16, 155)
        Me.labFase.Name = "labFase"
        Me.labFase.Size = New System.Drawing.Size(76, 13)
        Me.labFase.TabIndex = 33
        Me.labFase.Text = "Campo K Fase"
        '
        'txtModesK
        '
        Me.txtModesK.Location = New System.Drawing.Point(142, 253)
        Me.txtModesK.Name = "txtModesK"
        Me.txtModesK.Size = New System.Drawing.Size(442, 20)
        Me.txtModesK.TabIndex = 36
        '
        'labModesK
        '
        Me.labModesK.AutoSize = True
        Me.labModesK.Location = New System.Drawing.Point(16, 256)
        Me.labModesK.Name = "labModesK"
        Me.labModesK.Size = New System.Drawing.Size(89, 13)
        Me.labModesK.TabIndex = 35
        Me.labModesK.Text = "Campi K per modi"
        '
        'labModes
        '
        Me.labModes.AutoSize = True
        Me.labModes.Location = New System.Drawing.Point(16, 227)
        Me.labModes.Name = "labModes"
        Me.labModes.Size = New System.Drawing.Size(30, 13)
        Me.labModes.TabIndex = 37
        Me.labModes.Text = "Modi"
        '
        'txtModes
        '
        Me.txtModes.Location = New System.Drawing.Point(142, 227)
        Me.txtModes.Name = "txtModes"
        Me.txtModes.Size = New System.Drawing.Size(442, 20)
        Me.txtModes.TabIndex = 38
        '
        'labModesString
        '
        Me.labModesString.AutoSize = True
        Me.labModesString.Location = New System.Drawing.Point(16, 282)
        Me.labModesString.Name = "labModesString"
        Me.labModesString.Size = New System.Drawing.Size(113, 13)
        Me.labModesString.TabIndex = 39
        Me.labModesString.Text = "Stringa per abilitazione"
        '
        'txtModesString
        '
        Me.txtModesString.Location = New System.Drawing.Point(142, 279)
        Me.txtModesString.Name = "txtModesString"
        Me.txtModesString.Size = New System.Drawing.Size(98, 20)
        Me.txtModesString.TabIndex = 40
        '
        'txtLotSizes
        '
        Me.txtLotSizes.Location = New System.Drawing.Point(142, 347)
        Me.txtLotSizes.Name = "txtLotSizes"
        Me.txtLotSizes.Size = New System.Drawing.Size(442, 20)
        Me.txtLotSizes.TabIndex = 41
        '
        'labLotSizes
        '
        Me.labLotSizes.AutoSize = True
        Me.labLotSizes.Location = New System.Drawing.Point(16, 350)
        Me.labLotSizes.Name = "labLotSizes"
        Me.labLotSizes.Size = New System.Drawing.Size(120, 13)
        Me.labLotSizes.TabIndex = 42
        Me.labLotSizes.Text = "Quantità ordine (elenco)"
        '
        'usrI_DFQInspectionPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.labLotSizes)
        Me.Controls.Add(Me.txtLotSizes)
        Me.Controls.Add(Me.txtModesString)
        Me.Controls.Add(Me.labModesString)
        Me.Controls.Add(Me.txtModes)
        Me.Controls.Add(Me.labModes)
        Me.Controls.Add(Me.txtModesK)
        Me.Controls.Add(Me.labModesK)
        Me.Controls.Add(Me.txtFase)
        Me.Controls.Add(Me.labFase)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.butDFQName)
        Me.Controls.Add(Me.txtDFQPath)
        Me.Controls.Add(Me.labDFQPath)
        Me.Controls.Add(Me.labTitle)
        Me.Name = "usrI_DFQInspectionPlan"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butDFQName As Button
    Friend WithEvents txtDFQPath As TextBox
    Friend WithEvents labDFQPath As Label
    Friend WithEvents labTitle As Label
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents butSave As ToolStripButton
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents txtFase As TextBox
    Friend WithEvents labFase As Label
    Friend WithEvents txtModesK As TextBox
    Friend WithEvents labModesK As Label
    Friend WithEvents labModes As Label
    Friend WithEvents txtModes As TextBox
    Friend WithEvents labModesString As Label
    Friend WithEvents txtModesString As TextBox
    Friend WithEvents txtLotSizes As TextBox
    Friend WithEvents labLotSizes As Label
End Class
