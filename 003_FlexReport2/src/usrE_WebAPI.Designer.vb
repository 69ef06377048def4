<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrE_WebAPI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrE_WebAPI))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.labEndPoint = New System.Windows.Forms.Label()
        Me.txtEndPoint = New System.Windows.Forms.TextBox()
        Me.labAPIKey = New System.Windows.Forms.Label()
        Me.txtAPIKey = New System.Windows.Forms.TextBox()
        Me.labApiKeyD = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtContentType = New System.Windows.Forms.TextBox()
        Me.labContentType = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ToolStrip2.TabIndex = 36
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
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.DarkCyan
        Me.labTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.labTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.Location = New System.Drawing.Point(0, 0)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(860, 30)
        Me.labTitle.TabIndex = 35
        Me.labTitle.Text = "Settings Web API"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labEndPoint
        '
        Me.labEndPoint.AutoSize = True
        Me.labEndPoint.Location = New System.Drawing.Point(6, 36)
        Me.labEndPoint.Name = "labEndPoint"
        Me.labEndPoint.Size = New System.Drawing.Size(53, 13)
        Me.labEndPoint.TabIndex = 37
        Me.labEndPoint.Text = "End Point"
        '
        'txtEndPoint
        '
        Me.txtEndPoint.Location = New System.Drawing.Point(131, 36)
        Me.txtEndPoint.Name = "txtEndPoint"
        Me.txtEndPoint.Size = New System.Drawing.Size(529, 20)
        Me.txtEndPoint.TabIndex = 38
        '
        'labAPIKey
        '
        Me.labAPIKey.AutoSize = True
        Me.labAPIKey.Location = New System.Drawing.Point(128, 40)
        Me.labAPIKey.Name = "labAPIKey"
        Me.labAPIKey.Size = New System.Drawing.Size(25, 13)
        Me.labAPIKey.TabIndex = 39
        Me.labAPIKey.Text = "Key"
        '
        'txtAPIKey
        '
        Me.txtAPIKey.Location = New System.Drawing.Point(159, 37)
        Me.txtAPIKey.Name = "txtAPIKey"
        Me.txtAPIKey.Size = New System.Drawing.Size(501, 20)
        Me.txtAPIKey.TabIndex = 40
        '
        'labApiKeyD
        '
        Me.labApiKeyD.AutoSize = True
        Me.labApiKeyD.Location = New System.Drawing.Point(6, 40)
        Me.labApiKeyD.Name = "labApiKeyD"
        Me.labApiKeyD.Size = New System.Drawing.Size(68, 13)
        Me.labApiKeyD.TabIndex = 42
        Me.labApiKeyD.Text = "Authorization"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtContentType)
        Me.GroupBox1.Controls.Add(Me.labContentType)
        Me.GroupBox1.Controls.Add(Me.txtEndPoint)
        Me.GroupBox1.Controls.Add(Me.labEndPoint)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(803, 114)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "URI"
        '
        'txtContentType
        '
        Me.txtContentType.Location = New System.Drawing.Point(131, 76)
        Me.txtContentType.Name = "txtContentType"
        Me.txtContentType.Size = New System.Drawing.Size(267, 20)
        Me.txtContentType.TabIndex = 40
        '
        'labContentType
        '
        Me.labContentType.AutoSize = True
        Me.labContentType.Location = New System.Drawing.Point(6, 76)
        Me.labContentType.Name = "labContentType"
        Me.labContentType.Size = New System.Drawing.Size(71, 13)
        Me.labContentType.TabIndex = 39
        Me.labContentType.Text = "Content Type"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.labApiKeyD)
        Me.GroupBox2.Controls.Add(Me.labAPIKey)
        Me.GroupBox2.Controls.Add(Me.txtAPIKey)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 184)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(802, 81)
        Me.GroupBox2.TabIndex = 44
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Header of the POST request"
        '
        'usrE_WebAPI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.labTitle)
        Me.Name = "usrE_WebAPI"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents butSave As ToolStripButton
    Friend WithEvents labTitle As Label
    Friend WithEvents labEndPoint As Label
    Friend WithEvents txtEndPoint As TextBox
    Friend WithEvents labAPIKey As Label
    Friend WithEvents txtAPIKey As TextBox
    Friend WithEvents labApiKeyD As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtContentType As TextBox
    Friend WithEvents labContentType As Label
End Class
