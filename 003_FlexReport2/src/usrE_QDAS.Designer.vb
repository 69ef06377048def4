<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrE_QDAS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrE_QDAS))
        Me.labTitle = New System.Windows.Forms.Label()
        Me.butDFQName = New System.Windows.Forms.Button()
        Me.txtDFQPath = New System.Windows.Forms.TextBox()
        Me.txtDFQName = New System.Windows.Forms.TextBox()
        Me.comboDFQDecimals = New System.Windows.Forms.ComboBox()
        Me.labDFQPath = New System.Windows.Forms.Label()
        Me.labDFQName = New System.Windows.Forms.Label()
        Me.labDFQDecimals = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.comboCustomization = New System.Windows.Forms.ComboBox()
        Me.labCustomization = New System.Windows.Forms.Label()
        Me.labDFQDataFormatSuffix = New System.Windows.Forms.Label()
        Me.labFNPreview = New System.Windows.Forms.Label()
        Me.labFNamePreview = New System.Windows.Forms.Label()
        Me.txtDFQDataFormatSuffix = New System.Windows.Forms.ComboBox()
        Me.ToolStrip2.SuspendLayout()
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
        Me.labTitle.TabIndex = 20
        Me.labTitle.Text = "Impostazione export per PC-DMIS"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butDFQName
        '
        Me.butDFQName.Location = New System.Drawing.Point(659, 53)
        Me.butDFQName.Name = "butDFQName"
        Me.butDFQName.Size = New System.Drawing.Size(32, 20)
        Me.butDFQName.TabIndex = 27
        Me.butDFQName.Text = "..."
        Me.butDFQName.UseVisualStyleBackColor = True
        '
        'txtDFQPath
        '
        Me.txtDFQPath.Location = New System.Drawing.Point(132, 53)
        Me.txtDFQPath.Name = "txtDFQPath"
        Me.txtDFQPath.Size = New System.Drawing.Size(521, 20)
        Me.txtDFQPath.TabIndex = 26
        '
        'txtDFQName
        '
        Me.txtDFQName.Location = New System.Drawing.Point(132, 83)
        Me.txtDFQName.Name = "txtDFQName"
        Me.txtDFQName.Size = New System.Drawing.Size(156, 20)
        Me.txtDFQName.TabIndex = 25
        '
        'comboDFQDecimals
        '
        Me.comboDFQDecimals.FormattingEnabled = True
        Me.comboDFQDecimals.Location = New System.Drawing.Point(132, 148)
        Me.comboDFQDecimals.Name = "comboDFQDecimals"
        Me.comboDFQDecimals.Size = New System.Drawing.Size(156, 21)
        Me.comboDFQDecimals.TabIndex = 24
        '
        'labDFQPath
        '
        Me.labDFQPath.AutoSize = True
        Me.labDFQPath.Location = New System.Drawing.Point(16, 56)
        Me.labDFQPath.Name = "labDFQPath"
        Me.labDFQPath.Size = New System.Drawing.Size(49, 13)
        Me.labDFQPath.TabIndex = 23
        Me.labDFQPath.Text = "Percorso"
        '
        'labDFQName
        '
        Me.labDFQName.AutoSize = True
        Me.labDFQName.Location = New System.Drawing.Point(14, 86)
        Me.labDFQName.Name = "labDFQName"
        Me.labDFQName.Size = New System.Drawing.Size(51, 13)
        Me.labDFQName.TabIndex = 22
        Me.labDFQName.Text = "Nome file"
        '
        'labDFQDecimals
        '
        Me.labDFQDecimals.AutoSize = True
        Me.labDFQDecimals.Location = New System.Drawing.Point(14, 156)
        Me.labDFQDecimals.Name = "labDFQDecimals"
        Me.labDFQDecimals.Size = New System.Drawing.Size(85, 13)
        Me.labDFQDecimals.TabIndex = 21
        Me.labDFQDecimals.Text = "Numero decimali"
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
        Me.ToolStrip2.TabIndex = 28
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
        'comboCustomization
        '
        Me.comboCustomization.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCustomization.FormattingEnabled = True
        Me.comboCustomization.Location = New System.Drawing.Point(132, 346)
        Me.comboCustomization.Name = "comboCustomization"
        Me.comboCustomization.Size = New System.Drawing.Size(442, 21)
        Me.comboCustomization.TabIndex = 29
        '
        'labCustomization
        '
        Me.labCustomization.AutoSize = True
        Me.labCustomization.Location = New System.Drawing.Point(16, 349)
        Me.labCustomization.Name = "labCustomization"
        Me.labCustomization.Size = New System.Drawing.Size(72, 13)
        Me.labCustomization.TabIndex = 30
        Me.labCustomization.Text = "Customization"
        '
        'labDFQDataFormatSuffix
        '
        Me.labDFQDataFormatSuffix.AutoSize = True
        Me.labDFQDataFormatSuffix.Location = New System.Drawing.Point(294, 86)
        Me.labDFQDataFormatSuffix.Name = "labDFQDataFormatSuffix"
        Me.labDFQDataFormatSuffix.Size = New System.Drawing.Size(161, 13)
        Me.labDFQDataFormatSuffix.TabIndex = 31
        Me.labDFQDataFormatSuffix.Text = "Suffisso (per formattazione data):"
        '
        'labFNPreview
        '
        Me.labFNPreview.AutoSize = True
        Me.labFNPreview.Location = New System.Drawing.Point(129, 118)
        Me.labFNPreview.Name = "labFNPreview"
        Me.labFNPreview.Size = New System.Drawing.Size(39, 13)
        Me.labFNPreview.TabIndex = 33
        Me.labFNPreview.Text = "Label1"
        '
        'labFNamePreview
        '
        Me.labFNamePreview.AutoSize = True
        Me.labFNamePreview.Location = New System.Drawing.Point(14, 118)
        Me.labFNamePreview.Name = "labFNamePreview"
        Me.labFNamePreview.Size = New System.Drawing.Size(51, 13)
        Me.labFNamePreview.TabIndex = 34
        Me.labFNamePreview.Text = "Nome file"
        '
        'txtDFQDataFormatSuffix
        '
        Me.txtDFQDataFormatSuffix.FormattingEnabled = True
        Me.txtDFQDataFormatSuffix.Location = New System.Drawing.Point(477, 85)
        Me.txtDFQDataFormatSuffix.Name = "txtDFQDataFormatSuffix"
        Me.txtDFQDataFormatSuffix.Size = New System.Drawing.Size(214, 21)
        Me.txtDFQDataFormatSuffix.TabIndex = 35
        '
        'usrE_QDAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtDFQDataFormatSuffix)
        Me.Controls.Add(Me.labFNamePreview)
        Me.Controls.Add(Me.labFNPreview)
        Me.Controls.Add(Me.labDFQDataFormatSuffix)
        Me.Controls.Add(Me.labCustomization)
        Me.Controls.Add(Me.comboCustomization)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.butDFQName)
        Me.Controls.Add(Me.txtDFQPath)
        Me.Controls.Add(Me.txtDFQName)
        Me.Controls.Add(Me.comboDFQDecimals)
        Me.Controls.Add(Me.labDFQPath)
        Me.Controls.Add(Me.labDFQName)
        Me.Controls.Add(Me.labDFQDecimals)
        Me.Controls.Add(Me.labTitle)
        Me.Name = "usrE_QDAS"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labTitle As Label
    Friend WithEvents butDFQName As Button
    Friend WithEvents txtDFQPath As TextBox
    Friend WithEvents txtDFQName As TextBox
    Friend WithEvents comboDFQDecimals As ComboBox
    Friend WithEvents labDFQPath As Label
    Friend WithEvents labDFQName As Label
    Friend WithEvents labDFQDecimals As Label
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents butSave As ToolStripButton
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents comboCustomization As ComboBox
    Friend WithEvents labCustomization As Label
    Friend WithEvents labDFQDataFormatSuffix As Label
    Friend WithEvents labFNPreview As Label
    Friend WithEvents labFNamePreview As Label
    Friend WithEvents txtDFQDataFormatSuffix As ComboBox
End Class
