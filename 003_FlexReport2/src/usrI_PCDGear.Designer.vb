<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrI_PCDGear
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrI_PCDGear))
        Me.butFile1 = New System.Windows.Forms.Button()
        Me.txtFile1 = New System.Windows.Forms.TextBox()
        Me.labFile1 = New System.Windows.Forms.Label()
        Me.butFile2 = New System.Windows.Forms.Button()
        Me.txtFile2 = New System.Windows.Forms.TextBox()
        Me.labFile2 = New System.Windows.Forms.Label()
        Me.butFile3 = New System.Windows.Forms.Button()
        Me.txtFile3 = New System.Windows.Forms.TextBox()
        Me.labFile3 = New System.Windows.Forms.Label()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.txtDivider = New System.Windows.Forms.TextBox()
        Me.labDivider = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'butFile1
        '
        Me.butFile1.Location = New System.Drawing.Point(602, 76)
        Me.butFile1.Name = "butFile1"
        Me.butFile1.Size = New System.Drawing.Size(32, 20)
        Me.butFile1.TabIndex = 34
        Me.butFile1.Text = "..."
        Me.butFile1.UseVisualStyleBackColor = True
        '
        'txtFile1
        '
        Me.txtFile1.Location = New System.Drawing.Point(151, 77)
        Me.txtFile1.Name = "txtFile1"
        Me.txtFile1.Size = New System.Drawing.Size(442, 20)
        Me.txtFile1.TabIndex = 33
        '
        'labFile1
        '
        Me.labFile1.AutoSize = True
        Me.labFile1.Location = New System.Drawing.Point(35, 80)
        Me.labFile1.Name = "labFile1"
        Me.labFile1.Size = New System.Drawing.Size(83, 13)
        Me.labFile1.TabIndex = 32
        Me.labFile1.Text = "Nome file Profile"
        '
        'butFile2
        '
        Me.butFile2.Location = New System.Drawing.Point(602, 102)
        Me.butFile2.Name = "butFile2"
        Me.butFile2.Size = New System.Drawing.Size(32, 20)
        Me.butFile2.TabIndex = 37
        Me.butFile2.Text = "..."
        Me.butFile2.UseVisualStyleBackColor = True
        '
        'txtFile2
        '
        Me.txtFile2.Location = New System.Drawing.Point(151, 103)
        Me.txtFile2.Name = "txtFile2"
        Me.txtFile2.Size = New System.Drawing.Size(442, 20)
        Me.txtFile2.TabIndex = 36
        '
        'labFile2
        '
        Me.labFile2.AutoSize = True
        Me.labFile2.Location = New System.Drawing.Point(35, 106)
        Me.labFile2.Name = "labFile2"
        Me.labFile2.Size = New System.Drawing.Size(93, 13)
        Me.labFile2.TabIndex = 35
        Me.labFile2.Text = "Nome file AdjPitch"
        '
        'butFile3
        '
        Me.butFile3.Location = New System.Drawing.Point(602, 128)
        Me.butFile3.Name = "butFile3"
        Me.butFile3.Size = New System.Drawing.Size(32, 20)
        Me.butFile3.TabIndex = 40
        Me.butFile3.Text = "..."
        Me.butFile3.UseVisualStyleBackColor = True
        '
        'txtFile3
        '
        Me.txtFile3.Location = New System.Drawing.Point(151, 129)
        Me.txtFile3.Name = "txtFile3"
        Me.txtFile3.Size = New System.Drawing.Size(442, 20)
        Me.txtFile3.TabIndex = 39
        '
        'labFile3
        '
        Me.labFile3.AutoSize = True
        Me.labFile3.Location = New System.Drawing.Point(35, 132)
        Me.labFile3.Name = "labFile3"
        Me.labFile3.Size = New System.Drawing.Size(107, 13)
        Me.labFile3.TabIndex = 38
        Me.labFile3.Text = "Nome file SinglePitch"
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.DarkCyan
        Me.labTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.labTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.Location = New System.Drawing.Point(0, 0)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(860, 30)
        Me.labTitle.TabIndex = 41
        Me.labTitle.Text = "File PCD Gear"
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
        Me.ToolStrip2.TabIndex = 42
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
        'txtDivider
        '
        Me.txtDivider.Location = New System.Drawing.Point(151, 173)
        Me.txtDivider.Name = "txtDivider"
        Me.txtDivider.Size = New System.Drawing.Size(81, 20)
        Me.txtDivider.TabIndex = 43
        '
        'labDivider
        '
        Me.labDivider.AutoSize = True
        Me.labDivider.Location = New System.Drawing.Point(35, 176)
        Me.labDivider.Name = "labDivider"
        Me.labDivider.Size = New System.Drawing.Size(45, 13)
        Me.labDivider.TabIndex = 44
        Me.labDivider.Text = "Divisore"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(38, 249)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox1.TabIndex = 45
        Me.CheckBox1.Text = "Line 1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(151, 247)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(136, 20)
        Me.TextBox1.TabIndex = 46
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(151, 273)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(136, 20)
        Me.TextBox2.TabIndex = 48
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(38, 275)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox2.TabIndex = 47
        Me.CheckBox2.Text = "Line 2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(151, 299)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(136, 20)
        Me.TextBox3.TabIndex = 50
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(38, 301)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox3.TabIndex = 49
        Me.CheckBox3.Text = "Line 3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(151, 325)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(136, 20)
        Me.TextBox4.TabIndex = 52
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(38, 327)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox4.TabIndex = 51
        Me.CheckBox4.Text = "Line 4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(151, 351)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(136, 20)
        Me.TextBox5.TabIndex = 54
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(38, 353)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox5.TabIndex = 53
        Me.CheckBox5.Text = "Line 5"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(151, 377)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(136, 20)
        Me.TextBox6.TabIndex = 56
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(38, 379)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox6.TabIndex = 55
        Me.CheckBox6.Text = "Line 6"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 223)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(261, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Import trace fields from header and K field assignment:"
        '
        'usrI_PCDGear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.labDivider)
        Me.Controls.Add(Me.txtDivider)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.butFile3)
        Me.Controls.Add(Me.txtFile3)
        Me.Controls.Add(Me.labFile3)
        Me.Controls.Add(Me.butFile2)
        Me.Controls.Add(Me.txtFile2)
        Me.Controls.Add(Me.labFile2)
        Me.Controls.Add(Me.butFile1)
        Me.Controls.Add(Me.txtFile1)
        Me.Controls.Add(Me.labFile1)
        Me.Name = "usrI_PCDGear"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butFile1 As System.Windows.Forms.Button
    Friend WithEvents txtFile1 As System.Windows.Forms.TextBox
    Friend WithEvents labFile1 As System.Windows.Forms.Label
    Friend WithEvents butFile2 As System.Windows.Forms.Button
    Friend WithEvents txtFile2 As System.Windows.Forms.TextBox
    Friend WithEvents labFile2 As System.Windows.Forms.Label
    Friend WithEvents butFile3 As System.Windows.Forms.Button
    Friend WithEvents txtFile3 As System.Windows.Forms.TextBox
    Friend WithEvents labFile3 As System.Windows.Forms.Label
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents butSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDivider As System.Windows.Forms.TextBox
    Friend WithEvents labDivider As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents Label1 As Label
End Class
