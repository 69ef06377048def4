<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrGeneral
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrGeneral))
        Me.labTitle = New System.Windows.Forms.Label()
        Me.comboViewDecimals = New System.Windows.Forms.ComboBox()
        Me.labViewDecimals = New System.Windows.Forms.Label()
        Me.chkLoadLastDimensions = New System.Windows.Forms.CheckBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.butRestore = New System.Windows.Forms.ToolStripButton()
        Me.labLang = New System.Windows.Forms.Label()
        Me.comboLang = New System.Windows.Forms.ComboBox()
        Me.chkPCDMakeInvisbleOnImport = New System.Windows.Forms.CheckBox()
        Me.chkUseAxesDict = New System.Windows.Forms.CheckBox()
        Me.labDatumPatternPCD = New System.Windows.Forms.Label()
        Me.comboDatumPatternPCD = New System.Windows.Forms.ComboBox()
        Me.Dict1 = New Dictionary.Dict()
        Me.txtKeyTF = New System.Windows.Forms.TextBox()
        Me.labKeyTF = New System.Windows.Forms.Label()
        Me.labPCDSPlitTPAndSize = New System.Windows.Forms.Label()
        Me.comboPCDSPlitTPAndSize = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.labAnglesVisualization = New System.Windows.Forms.Label()
        Me.comboAnglesVisualization = New System.Windows.Forms.ComboBox()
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
        Me.labTitle.TabIndex = 21
        Me.labTitle.Text = "Impostazioni generalli"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboViewDecimals
        '
        Me.comboViewDecimals.FormattingEnabled = True
        Me.comboViewDecimals.Location = New System.Drawing.Point(206, 113)
        Me.comboViewDecimals.Name = "comboViewDecimals"
        Me.comboViewDecimals.Size = New System.Drawing.Size(121, 21)
        Me.comboViewDecimals.TabIndex = 24
        '
        'labViewDecimals
        '
        Me.labViewDecimals.AutoSize = True
        Me.labViewDecimals.Location = New System.Drawing.Point(12, 121)
        Me.labViewDecimals.Name = "labViewDecimals"
        Me.labViewDecimals.Size = New System.Drawing.Size(169, 13)
        Me.labViewDecimals.TabIndex = 23
        Me.labViewDecimals.Text = "Numero decimali in visualizzazione"
        '
        'chkLoadLastDimensions
        '
        Me.chkLoadLastDimensions.AutoSize = True
        Me.chkLoadLastDimensions.Location = New System.Drawing.Point(15, 90)
        Me.chkLoadLastDimensions.Name = "chkLoadLastDimensions"
        Me.chkLoadLastDimensions.Size = New System.Drawing.Size(294, 17)
        Me.chkLoadLastDimensions.TabIndex = 22
        Me.chkLoadLastDimensions.Text = "All'avvio del programma caricare l'ultima misura importata "
        Me.chkLoadLastDimensions.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butSave, Me.butRestore})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 411)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(860, 39)
        Me.ToolStrip2.TabIndex = 25
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'butSave
        '
        Me.butSave.AutoSize = False
        Me.butSave.Image = CType(resources.GetObject("butSave.Image"), System.Drawing.Image)
        Me.butSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(120, 36)
        Me.butSave.Text = "Save"
        '
        'butRestore
        '
        Me.butRestore.AutoSize = False
        Me.butRestore.Image = CType(resources.GetObject("butRestore.Image"), System.Drawing.Image)
        Me.butRestore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butRestore.Name = "butRestore"
        Me.butRestore.Size = New System.Drawing.Size(120, 36)
        Me.butRestore.Text = "Restore Settings"
        '
        'labLang
        '
        Me.labLang.AutoSize = True
        Me.labLang.Location = New System.Drawing.Point(12, 55)
        Me.labLang.Name = "labLang"
        Me.labLang.Size = New System.Drawing.Size(55, 13)
        Me.labLang.TabIndex = 26
        Me.labLang.Text = "Language"
        '
        'comboLang
        '
        Me.comboLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboLang.FormattingEnabled = True
        Me.comboLang.Location = New System.Drawing.Point(122, 52)
        Me.comboLang.Name = "comboLang"
        Me.comboLang.Size = New System.Drawing.Size(205, 21)
        Me.comboLang.TabIndex = 27
        '
        'chkPCDMakeInvisbleOnImport
        '
        Me.chkPCDMakeInvisbleOnImport.AutoSize = True
        Me.chkPCDMakeInvisbleOnImport.Location = New System.Drawing.Point(15, 257)
        Me.chkPCDMakeInvisbleOnImport.Name = "chkPCDMakeInvisbleOnImport"
        Me.chkPCDMakeInvisbleOnImport.Size = New System.Drawing.Size(303, 17)
        Me.chkPCDMakeInvisbleOnImport.TabIndex = 28
        Me.chkPCDMakeInvisbleOnImport.Text = "Rendi PC-DMIS inivisibile per l'import manuale da PC-DMIS"
        Me.chkPCDMakeInvisbleOnImport.UseVisualStyleBackColor = True
        '
        'chkUseAxesDict
        '
        Me.chkUseAxesDict.AutoSize = True
        Me.chkUseAxesDict.Location = New System.Drawing.Point(562, 53)
        Me.chkUseAxesDict.Name = "chkUseAxesDict"
        Me.chkUseAxesDict.Size = New System.Drawing.Size(121, 17)
        Me.chkUseAxesDict.TabIndex = 46
        Me.chkUseAxesDict.Text = "Use Axes Dictionary"
        Me.chkUseAxesDict.UseVisualStyleBackColor = True
        '
        'labDatumPatternPCD
        '
        Me.labDatumPatternPCD.AutoSize = True
        Me.labDatumPatternPCD.Location = New System.Drawing.Point(12, 283)
        Me.labDatumPatternPCD.Name = "labDatumPatternPCD"
        Me.labDatumPatternPCD.Size = New System.Drawing.Size(102, 13)
        Me.labDatumPatternPCD.TabIndex = 47
        Me.labDatumPatternPCD.Text = "Datum Pattern Type"
        '
        'comboDatumPatternPCD
        '
        Me.comboDatumPatternPCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboDatumPatternPCD.FormattingEnabled = True
        Me.comboDatumPatternPCD.Location = New System.Drawing.Point(186, 280)
        Me.comboDatumPatternPCD.Name = "comboDatumPatternPCD"
        Me.comboDatumPatternPCD.Size = New System.Drawing.Size(141, 21)
        Me.comboDatumPatternPCD.TabIndex = 48
        '
        'Dict1
        '
        Me.Dict1.Label = "PC-DMIS"
        Me.Dict1.Location = New System.Drawing.Point(562, 76)
        Me.Dict1.Name = "Dict1"
        Me.Dict1.Size = New System.Drawing.Size(267, 319)
        Me.Dict1.TabIndex = 45
        '
        'txtKeyTF
        '
        Me.txtKeyTF.Location = New System.Drawing.Point(15, 375)
        Me.txtKeyTF.Name = "txtKeyTF"
        Me.txtKeyTF.Size = New System.Drawing.Size(398, 20)
        Me.txtKeyTF.TabIndex = 61
        '
        'labKeyTF
        '
        Me.labKeyTF.AutoSize = True
        Me.labKeyTF.Location = New System.Drawing.Point(12, 359)
        Me.labKeyTF.Name = "labKeyTF"
        Me.labKeyTF.Size = New System.Drawing.Size(158, 13)
        Me.labKeyTF.TabIndex = 60
        Me.labKeyTF.Text = "Key tracefileds for merging (list ;)"
        '
        'labPCDSPlitTPAndSize
        '
        Me.labPCDSPlitTPAndSize.AutoSize = True
        Me.labPCDSPlitTPAndSize.Location = New System.Drawing.Point(12, 307)
        Me.labPCDSPlitTPAndSize.Name = "labPCDSPlitTPAndSize"
        Me.labPCDSPlitTPAndSize.Size = New System.Drawing.Size(163, 13)
        Me.labPCDSPlitTPAndSize.TabIndex = 62
        Me.labPCDSPlitTPAndSize.Text = "Split TP and Size in 2 dimensions"
        '
        'comboPCDSPlitTPAndSize
        '
        Me.comboPCDSPlitTPAndSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPCDSPlitTPAndSize.FormattingEnabled = True
        Me.comboPCDSPlitTPAndSize.Location = New System.Drawing.Point(186, 307)
        Me.comboPCDSPlitTPAndSize.Name = "comboPCDSPlitTPAndSize"
        Me.comboPCDSPlitTPAndSize.Size = New System.Drawing.Size(141, 21)
        Me.comboPCDSPlitTPAndSize.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(337, 283)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "(adapt also FlexReport2.bas manually!)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(337, 310)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(189, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "(adapt also FlexReport2.bas manually!)"
        '
        'labAnglesVisualization
        '
        Me.labAnglesVisualization.AutoSize = True
        Me.labAnglesVisualization.Location = New System.Drawing.Point(12, 150)
        Me.labAnglesVisualization.Name = "labAnglesVisualization"
        Me.labAnglesVisualization.Size = New System.Drawing.Size(100, 13)
        Me.labAnglesVisualization.TabIndex = 66
        Me.labAnglesVisualization.Text = "Angles Visualization"
        '
        'comboAnglesVisualization
        '
        Me.comboAnglesVisualization.FormattingEnabled = True
        Me.comboAnglesVisualization.Location = New System.Drawing.Point(206, 142)
        Me.comboAnglesVisualization.Name = "comboAnglesVisualization"
        Me.comboAnglesVisualization.Size = New System.Drawing.Size(121, 21)
        Me.comboAnglesVisualization.TabIndex = 67
        '
        'usrGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.comboAnglesVisualization)
        Me.Controls.Add(Me.labAnglesVisualization)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comboPCDSPlitTPAndSize)
        Me.Controls.Add(Me.labPCDSPlitTPAndSize)
        Me.Controls.Add(Me.txtKeyTF)
        Me.Controls.Add(Me.labKeyTF)
        Me.Controls.Add(Me.comboDatumPatternPCD)
        Me.Controls.Add(Me.labDatumPatternPCD)
        Me.Controls.Add(Me.chkUseAxesDict)
        Me.Controls.Add(Me.Dict1)
        Me.Controls.Add(Me.chkPCDMakeInvisbleOnImport)
        Me.Controls.Add(Me.comboLang)
        Me.Controls.Add(Me.labLang)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.comboViewDecimals)
        Me.Controls.Add(Me.labViewDecimals)
        Me.Controls.Add(Me.chkLoadLastDimensions)
        Me.Controls.Add(Me.labTitle)
        Me.Name = "usrGeneral"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labTitle As Label
    Friend WithEvents comboViewDecimals As ComboBox
    Friend WithEvents labViewDecimals As Label
    Friend WithEvents chkLoadLastDimensions As CheckBox
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents butSave As ToolStripButton
    Friend WithEvents labLang As Label
    Friend WithEvents comboLang As ComboBox
    Friend WithEvents butRestore As ToolStripButton
    Friend WithEvents chkPCDMakeInvisbleOnImport As CheckBox
    Friend WithEvents chkUseAxesDict As CheckBox
    Friend WithEvents Dict1 As Dictionary.Dict
    Friend WithEvents labDatumPatternPCD As Label
    Friend WithEvents comboDatumPatternPCD As ComboBox
    Friend WithEvents txtKeyTF As System.Windows.Forms.TextBox
    Friend WithEvents labKeyTF As System.Windows.Forms.Label
    Friend WithEvents labPCDSPlitTPAndSize As System.Windows.Forms.Label
    Friend WithEvents comboPCDSPlitTPAndSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labAnglesVisualization As Label
    Friend WithEvents comboAnglesVisualization As ComboBox
End Class
