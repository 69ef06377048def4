<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrE_IOFM_QDS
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrE_IOFM_QDS))
        Me.butIOFMQDSName = New System.Windows.Forms.Button()
        Me.txtIOFMQDSName = New System.Windows.Forms.TextBox()
        Me.labIOFMQDSName = New System.Windows.Forms.Label()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'butIOFMQDSName
        '
        Me.butIOFMQDSName.Location = New System.Drawing.Point(583, 56)
        Me.butIOFMQDSName.Name = "butIOFMQDSName"
        Me.butIOFMQDSName.Size = New System.Drawing.Size(32, 20)
        Me.butIOFMQDSName.TabIndex = 31
        Me.butIOFMQDSName.Text = "..."
        Me.butIOFMQDSName.UseVisualStyleBackColor = True
        '
        'txtIOFMQDSName
        '
        Me.txtIOFMQDSName.Location = New System.Drawing.Point(132, 57)
        Me.txtIOFMQDSName.Name = "txtIOFMQDSName"
        Me.txtIOFMQDSName.Size = New System.Drawing.Size(442, 20)
        Me.txtIOFMQDSName.TabIndex = 30
        '
        'labIOFMQDSName
        '
        Me.labIOFMQDSName.AutoSize = True
        Me.labIOFMQDSName.Location = New System.Drawing.Point(16, 60)
        Me.labIOFMQDSName.Name = "labIOFMQDSName"
        Me.labIOFMQDSName.Size = New System.Drawing.Size(51, 13)
        Me.labIOFMQDSName.TabIndex = 29
        Me.labIOFMQDSName.Text = "Nome file"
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
        Me.labTitle.Text = "Impostazione export per IOFM (QDS)"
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
        'usrE_IOFM_QDS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.butIOFMQDSName)
        Me.Controls.Add(Me.txtIOFMQDSName)
        Me.Controls.Add(Me.labIOFMQDSName)
        Me.Controls.Add(Me.labTitle)
        Me.Name = "usrE_IOFM_QDS"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butIOFMQDSName As Button
    Friend WithEvents txtIOFMQDSName As TextBox
    Friend WithEvents labIOFMQDSName As Label
    Friend WithEvents labTitle As Label
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents butSave As ToolStripButton
End Class
