<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrE_Excel02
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrE_Excel02))
        Me.labTitle = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.labRules = New System.Windows.Forms.ToolStripLabel()
        Me.comboRules = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.butOpen = New System.Windows.Forms.ToolStripButton()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.buDelete = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chkRound = New System.Windows.Forms.CheckBox()
        Me.labDecimals = New System.Windows.Forms.Label()
        Me.comboDecimals = New System.Windows.Forms.ComboBox()
        Me.CheckBoxCumulative = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSingle = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.labOther = New System.Windows.Forms.Label()
        Me.chkOverwrite = New System.Windows.Forms.CheckBox()
        Me.chkIgnoreComments = New System.Windows.Forms.CheckBox()
        Me.chkNameOnSameLine = New System.Windows.Forms.CheckBox()
        Me.labContent = New System.Windows.Forms.Label()
        Me.labHeader = New System.Windows.Forms.Label()
        Me.cb15 = New System.Windows.Forms.ComboBox()
        Me.cb20 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.cb19 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.cb16 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.cb12 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.cb11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.cb8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.cb7 = New System.Windows.Forms.ComboBox()
        Me.comboNumCols = New System.Windows.Forms.ComboBox()
        Me.labNumCols = New System.Windows.Forms.Label()
        Me.cb4 = New System.Windows.Forms.ComboBox()
        Me.cb3 = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtHdr1 = New System.Windows.Forms.TextBox()
        Me.txtHdr2 = New System.Windows.Forms.TextBox()
        Me.cb18 = New System.Windows.Forms.ComboBox()
        Me.comboNumRows = New System.Windows.Forms.ComboBox()
        Me.cb17 = New System.Windows.Forms.ComboBox()
        Me.labHeaderRows = New System.Windows.Forms.Label()
        Me.cb1 = New System.Windows.Forms.ComboBox()
        Me.cb2 = New System.Windows.Forms.ComboBox()
        Me.cb14 = New System.Windows.Forms.ComboBox()
        Me.cb5 = New System.Windows.Forms.ComboBox()
        Me.cb13 = New System.Windows.Forms.ComboBox()
        Me.cb6 = New System.Windows.Forms.ComboBox()
        Me.cb9 = New System.Windows.Forms.ComboBox()
        Me.cb10 = New System.Windows.Forms.ComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.comboColor = New System.Windows.Forms.ComboBox()
        Me.labColor = New System.Windows.Forms.Label()
        Me.comboValuesType = New System.Windows.Forms.ComboBox()
        Me.labValuesType = New System.Windows.Forms.Label()
        Me.cbSummaryStyle = New System.Windows.Forms.ComboBox()
        Me.labStyleSummary = New System.Windows.Forms.Label()
        Me.cbTFNameSummary = New System.Windows.Forms.ComboBox()
        Me.labTFNameSummary = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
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
        Me.labTitle.TabIndex = 21
        Me.labTitle.Text = "Impostazione per file delle regole (esportazione su Excel del tipo 01)"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labRules, Me.comboRules, Me.ToolStripSeparator1, Me.butOpen, Me.butSave, Me.buDelete})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 411)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(860, 39)
        Me.ToolStrip2.TabIndex = 22
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'labRules
        '
        Me.labRules.Name = "labRules"
        Me.labRules.Size = New System.Drawing.Size(88, 36)
        Me.labRules.Text = "Nome Regole : "
        '
        'comboRules
        '
        Me.comboRules.Name = "comboRules"
        Me.comboRules.Size = New System.Drawing.Size(121, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        'buDelete
        '
        Me.buDelete.AutoSize = False
        Me.buDelete.Image = CType(resources.GetObject("buDelete.Image"), System.Drawing.Image)
        Me.buDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buDelete.Name = "buDelete"
        Me.buDelete.Size = New System.Drawing.Size(140, 36)
        Me.buDelete.Text = "Cancella Regole"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 33)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(857, 375)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chkRound)
        Me.TabPage3.Controls.Add(Me.labDecimals)
        Me.TabPage3.Controls.Add(Me.comboDecimals)
        Me.TabPage3.Controls.Add(Me.CheckBoxCumulative)
        Me.TabPage3.Controls.Add(Me.CheckBoxSingle)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(849, 349)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Options"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chkRound
        '
        Me.chkRound.AutoSize = True
        Me.chkRound.Location = New System.Drawing.Point(233, 104)
        Me.chkRound.Name = "chkRound"
        Me.chkRound.Size = New System.Drawing.Size(110, 17)
        Me.chkRound.TabIndex = 69
        Me.chkRound.Text = "Numbers rounded"
        Me.chkRound.UseVisualStyleBackColor = True
        '
        'labDecimals
        '
        Me.labDecimals.AutoSize = True
        Me.labDecimals.Location = New System.Drawing.Point(23, 102)
        Me.labDecimals.Name = "labDecimals"
        Me.labDecimals.Size = New System.Drawing.Size(50, 13)
        Me.labDecimals.TabIndex = 68
        Me.labDecimals.Text = "Decimals"
        '
        'comboDecimals
        '
        Me.comboDecimals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboDecimals.FormattingEnabled = True
        Me.comboDecimals.Location = New System.Drawing.Point(102, 102)
        Me.comboDecimals.Name = "comboDecimals"
        Me.comboDecimals.Size = New System.Drawing.Size(99, 21)
        Me.comboDecimals.TabIndex = 67
        '
        'CheckBoxCumulative
        '
        Me.CheckBoxCumulative.AutoSize = True
        Me.CheckBoxCumulative.Location = New System.Drawing.Point(28, 60)
        Me.CheckBoxCumulative.Name = "CheckBoxCumulative"
        Me.CheckBoxCumulative.Size = New System.Drawing.Size(138, 17)
        Me.CheckBoxCumulative.TabIndex = 43
        Me.CheckBoxCumulative.Text = "Create Summary Report"
        Me.CheckBoxCumulative.UseVisualStyleBackColor = True
        '
        'CheckBoxSingle
        '
        Me.CheckBoxSingle.AutoSize = True
        Me.CheckBoxSingle.Location = New System.Drawing.Point(28, 25)
        Me.CheckBoxSingle.Name = "CheckBoxSingle"
        Me.CheckBoxSingle.Size = New System.Drawing.Size(155, 17)
        Me.CheckBoxSingle.TabIndex = 2
        Me.CheckBoxSingle.Text = "Create Single Sheet Report"
        Me.CheckBoxSingle.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(849, 349)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Single Report"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboBox10)
        Me.Panel1.Controls.Add(Me.ComboBox9)
        Me.Panel1.Controls.Add(Me.labOther)
        Me.Panel1.Controls.Add(Me.chkOverwrite)
        Me.Panel1.Controls.Add(Me.chkIgnoreComments)
        Me.Panel1.Controls.Add(Me.chkNameOnSameLine)
        Me.Panel1.Controls.Add(Me.labContent)
        Me.Panel1.Controls.Add(Me.labHeader)
        Me.Panel1.Controls.Add(Me.cb15)
        Me.Panel1.Controls.Add(Me.cb20)
        Me.Panel1.Controls.Add(Me.ComboBox8)
        Me.Panel1.Controls.Add(Me.cb19)
        Me.Panel1.Controls.Add(Me.ComboBox7)
        Me.Panel1.Controls.Add(Me.cb16)
        Me.Panel1.Controls.Add(Me.ComboBox6)
        Me.Panel1.Controls.Add(Me.ComboBox5)
        Me.Panel1.Controls.Add(Me.ComboBox4)
        Me.Panel1.Controls.Add(Me.cb12)
        Me.Panel1.Controls.Add(Me.ComboBox3)
        Me.Panel1.Controls.Add(Me.cb11)
        Me.Panel1.Controls.Add(Me.ComboBox2)
        Me.Panel1.Controls.Add(Me.cb8)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.cb7)
        Me.Panel1.Controls.Add(Me.comboNumCols)
        Me.Panel1.Controls.Add(Me.labNumCols)
        Me.Panel1.Controls.Add(Me.cb4)
        Me.Panel1.Controls.Add(Me.cb3)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.txtHdr1)
        Me.Panel1.Controls.Add(Me.txtHdr2)
        Me.Panel1.Controls.Add(Me.cb18)
        Me.Panel1.Controls.Add(Me.comboNumRows)
        Me.Panel1.Controls.Add(Me.cb17)
        Me.Panel1.Controls.Add(Me.labHeaderRows)
        Me.Panel1.Controls.Add(Me.cb1)
        Me.Panel1.Controls.Add(Me.cb2)
        Me.Panel1.Controls.Add(Me.cb14)
        Me.Panel1.Controls.Add(Me.cb5)
        Me.Panel1.Controls.Add(Me.cb13)
        Me.Panel1.Controls.Add(Me.cb6)
        Me.Panel1.Controls.Add(Me.cb9)
        Me.Panel1.Controls.Add(Me.cb10)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(844, 340)
        Me.Panel1.TabIndex = 0
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(754, 289)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox10.TabIndex = 92
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(671, 289)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox9.TabIndex = 91
        '
        'labOther
        '
        Me.labOther.BackColor = System.Drawing.Color.LightSeaGreen
        Me.labOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labOther.Location = New System.Drawing.Point(5, 316)
        Me.labOther.Name = "labOther"
        Me.labOther.Size = New System.Drawing.Size(344, 21)
        Me.labOther.TabIndex = 90
        Me.labOther.Text = "OTHER"
        Me.labOther.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkOverwrite
        '
        Me.chkOverwrite.AutoSize = True
        Me.chkOverwrite.Location = New System.Drawing.Point(372, 320)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(100, 17)
        Me.chkOverwrite.TabIndex = 89
        Me.chkOverwrite.Text = "Overwrite sheet"
        Me.chkOverwrite.UseVisualStyleBackColor = True
        '
        'chkIgnoreComments
        '
        Me.chkIgnoreComments.AutoSize = True
        Me.chkIgnoreComments.Location = New System.Drawing.Point(650, 320)
        Me.chkIgnoreComments.Name = "chkIgnoreComments"
        Me.chkIgnoreComments.Size = New System.Drawing.Size(107, 17)
        Me.chkIgnoreComments.TabIndex = 88
        Me.chkIgnoreComments.Text = "Ignore comments"
        Me.chkIgnoreComments.UseVisualStyleBackColor = True
        '
        'chkNameOnSameLine
        '
        Me.chkNameOnSameLine.AutoSize = True
        Me.chkNameOnSameLine.Location = New System.Drawing.Point(504, 320)
        Me.chkNameOnSameLine.Name = "chkNameOnSameLine"
        Me.chkNameOnSameLine.Size = New System.Drawing.Size(116, 17)
        Me.chkNameOnSameLine.TabIndex = 87
        Me.chkNameOnSameLine.Text = "Name on same line"
        Me.chkNameOnSameLine.UseVisualStyleBackColor = True
        '
        'labContent
        '
        Me.labContent.BackColor = System.Drawing.Color.LightSeaGreen
        Me.labContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labContent.Location = New System.Drawing.Point(3, 235)
        Me.labContent.Name = "labContent"
        Me.labContent.Size = New System.Drawing.Size(832, 21)
        Me.labContent.TabIndex = 86
        Me.labContent.Text = "CONTENT"
        Me.labContent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labHeader
        '
        Me.labHeader.BackColor = System.Drawing.Color.LightSeaGreen
        Me.labHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labHeader.Location = New System.Drawing.Point(8, 3)
        Me.labHeader.Name = "labHeader"
        Me.labHeader.Size = New System.Drawing.Size(832, 21)
        Me.labHeader.TabIndex = 85
        Me.labHeader.Text = "HEADER"
        Me.labHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cb15
        '
        Me.cb15.FormattingEnabled = True
        Me.cb15.Location = New System.Drawing.Point(425, 187)
        Me.cb15.Name = "cb15"
        Me.cb15.Size = New System.Drawing.Size(206, 21)
        Me.cb15.TabIndex = 84
        '
        'cb20
        '
        Me.cb20.FormattingEnabled = True
        Me.cb20.Location = New System.Drawing.Point(636, 211)
        Me.cb20.Name = "cb20"
        Me.cb20.Size = New System.Drawing.Size(206, 21)
        Me.cb20.TabIndex = 83
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(588, 289)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox8.TabIndex = 62
        '
        'cb19
        '
        Me.cb19.FormattingEnabled = True
        Me.cb19.Location = New System.Drawing.Point(425, 211)
        Me.cb19.Name = "cb19"
        Me.cb19.Size = New System.Drawing.Size(206, 21)
        Me.cb19.TabIndex = 82
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(505, 289)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox7.TabIndex = 61
        '
        'cb16
        '
        Me.cb16.FormattingEnabled = True
        Me.cb16.Location = New System.Drawing.Point(636, 187)
        Me.cb16.Name = "cb16"
        Me.cb16.Size = New System.Drawing.Size(206, 21)
        Me.cb16.TabIndex = 81
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(422, 289)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox6.TabIndex = 60
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(339, 289)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox5.TabIndex = 59
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(256, 289)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox4.TabIndex = 57
        '
        'cb12
        '
        Me.cb12.FormattingEnabled = True
        Me.cb12.Location = New System.Drawing.Point(636, 163)
        Me.cb12.Name = "cb12"
        Me.cb12.Size = New System.Drawing.Size(206, 21)
        Me.cb12.TabIndex = 80
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(173, 289)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox3.TabIndex = 56
        '
        'cb11
        '
        Me.cb11.FormattingEnabled = True
        Me.cb11.Location = New System.Drawing.Point(425, 163)
        Me.cb11.Name = "cb11"
        Me.cb11.Size = New System.Drawing.Size(206, 21)
        Me.cb11.TabIndex = 79
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(90, 289)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox2.TabIndex = 54
        '
        'cb8
        '
        Me.cb8.FormattingEnabled = True
        Me.cb8.Location = New System.Drawing.Point(636, 141)
        Me.cb8.Name = "cb8"
        Me.cb8.Size = New System.Drawing.Size(206, 21)
        Me.cb8.TabIndex = 78
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(7, 289)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox1.TabIndex = 52
        '
        'cb7
        '
        Me.cb7.FormattingEnabled = True
        Me.cb7.Location = New System.Drawing.Point(425, 141)
        Me.cb7.Name = "cb7"
        Me.cb7.Size = New System.Drawing.Size(206, 21)
        Me.cb7.TabIndex = 77
        '
        'comboNumCols
        '
        Me.comboNumCols.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboNumCols.FormattingEnabled = True
        Me.comboNumCols.Location = New System.Drawing.Point(111, 262)
        Me.comboNumCols.Name = "comboNumCols"
        Me.comboNumCols.Size = New System.Drawing.Size(97, 21)
        Me.comboNumCols.TabIndex = 50
        '
        'labNumCols
        '
        Me.labNumCols.AutoSize = True
        Me.labNumCols.Location = New System.Drawing.Point(10, 262)
        Me.labNumCols.Name = "labNumCols"
        Me.labNumCols.Size = New System.Drawing.Size(85, 13)
        Me.labNumCols.TabIndex = 48
        Me.labNumCols.Text = "Columns number"
        '
        'cb4
        '
        Me.cb4.FormattingEnabled = True
        Me.cb4.Location = New System.Drawing.Point(636, 118)
        Me.cb4.Name = "cb4"
        Me.cb4.Size = New System.Drawing.Size(206, 21)
        Me.cb4.TabIndex = 76
        '
        'cb3
        '
        Me.cb3.FormattingEnabled = True
        Me.cb3.Location = New System.Drawing.Point(425, 118)
        Me.cb3.Name = "cb3"
        Me.cb3.Size = New System.Drawing.Size(206, 21)
        Me.cb3.TabIndex = 75
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(8, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 44)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 47
        Me.PictureBox1.TabStop = False
        '
        'txtHdr1
        '
        Me.txtHdr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHdr1.Location = New System.Drawing.Point(89, 25)
        Me.txtHdr1.Name = "txtHdr1"
        Me.txtHdr1.Size = New System.Drawing.Size(668, 44)
        Me.txtHdr1.TabIndex = 51
        Me.txtHdr1.Text = "Measuring Report"
        Me.txtHdr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHdr2
        '
        Me.txtHdr2.Location = New System.Drawing.Point(8, 71)
        Me.txtHdr2.Name = "txtHdr2"
        Me.txtHdr2.Size = New System.Drawing.Size(834, 20)
        Me.txtHdr2.TabIndex = 58
        Me.txtHdr2.Text = "Quality Department"
        Me.txtHdr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb18
        '
        Me.cb18.FormattingEnabled = True
        Me.cb18.Location = New System.Drawing.Point(217, 211)
        Me.cb18.Name = "cb18"
        Me.cb18.Size = New System.Drawing.Size(206, 21)
        Me.cb18.TabIndex = 74
        '
        'comboNumRows
        '
        Me.comboNumRows.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboNumRows.FormattingEnabled = True
        Me.comboNumRows.Location = New System.Drawing.Point(108, 95)
        Me.comboNumRows.Name = "comboNumRows"
        Me.comboNumRows.Size = New System.Drawing.Size(102, 21)
        Me.comboNumRows.TabIndex = 55
        '
        'cb17
        '
        Me.cb17.FormattingEnabled = True
        Me.cb17.Location = New System.Drawing.Point(5, 211)
        Me.cb17.Name = "cb17"
        Me.cb17.Size = New System.Drawing.Size(206, 21)
        Me.cb17.TabIndex = 73
        '
        'labHeaderRows
        '
        Me.labHeaderRows.AutoSize = True
        Me.labHeaderRows.Location = New System.Drawing.Point(10, 98)
        Me.labHeaderRows.Name = "labHeaderRows"
        Me.labHeaderRows.Size = New System.Drawing.Size(72, 13)
        Me.labHeaderRows.TabIndex = 53
        Me.labHeaderRows.Text = "Rows number"
        '
        'cb1
        '
        Me.cb1.FormattingEnabled = True
        Me.cb1.Location = New System.Drawing.Point(5, 118)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(206, 21)
        Me.cb1.TabIndex = 63
        '
        'cb2
        '
        Me.cb2.FormattingEnabled = True
        Me.cb2.Location = New System.Drawing.Point(217, 118)
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(206, 21)
        Me.cb2.TabIndex = 65
        '
        'cb14
        '
        Me.cb14.FormattingEnabled = True
        Me.cb14.Location = New System.Drawing.Point(217, 187)
        Me.cb14.Name = "cb14"
        Me.cb14.Size = New System.Drawing.Size(206, 21)
        Me.cb14.TabIndex = 72
        '
        'cb5
        '
        Me.cb5.FormattingEnabled = True
        Me.cb5.Location = New System.Drawing.Point(5, 141)
        Me.cb5.Name = "cb5"
        Me.cb5.Size = New System.Drawing.Size(206, 21)
        Me.cb5.TabIndex = 67
        '
        'cb13
        '
        Me.cb13.FormattingEnabled = True
        Me.cb13.Location = New System.Drawing.Point(5, 187)
        Me.cb13.Name = "cb13"
        Me.cb13.Size = New System.Drawing.Size(206, 21)
        Me.cb13.TabIndex = 71
        '
        'cb6
        '
        Me.cb6.FormattingEnabled = True
        Me.cb6.Location = New System.Drawing.Point(217, 141)
        Me.cb6.Name = "cb6"
        Me.cb6.Size = New System.Drawing.Size(206, 21)
        Me.cb6.TabIndex = 68
        '
        'cb9
        '
        Me.cb9.FormattingEnabled = True
        Me.cb9.Location = New System.Drawing.Point(5, 163)
        Me.cb9.Name = "cb9"
        Me.cb9.Size = New System.Drawing.Size(206, 21)
        Me.cb9.TabIndex = 69
        '
        'cb10
        '
        Me.cb10.FormattingEnabled = True
        Me.cb10.Location = New System.Drawing.Point(217, 163)
        Me.cb10.Name = "cb10"
        Me.cb10.Size = New System.Drawing.Size(206, 21)
        Me.cb10.TabIndex = 70
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(768, 25)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(72, 44)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 49
        Me.PictureBox2.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(849, 349)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cummulative Report"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.comboColor)
        Me.Panel2.Controls.Add(Me.labColor)
        Me.Panel2.Controls.Add(Me.comboValuesType)
        Me.Panel2.Controls.Add(Me.labValuesType)
        Me.Panel2.Controls.Add(Me.cbSummaryStyle)
        Me.Panel2.Controls.Add(Me.labStyleSummary)
        Me.Panel2.Controls.Add(Me.cbTFNameSummary)
        Me.Panel2.Controls.Add(Me.labTFNameSummary)
        Me.Panel2.Location = New System.Drawing.Point(6, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(837, 337)
        Me.Panel2.TabIndex = 43
        '
        'comboColor
        '
        Me.comboColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboColor.FormattingEnabled = True
        Me.comboColor.Location = New System.Drawing.Point(171, 113)
        Me.comboColor.Name = "comboColor"
        Me.comboColor.Size = New System.Drawing.Size(206, 21)
        Me.comboColor.TabIndex = 47
        '
        'labColor
        '
        Me.labColor.AutoSize = True
        Me.labColor.Location = New System.Drawing.Point(8, 121)
        Me.labColor.Name = "labColor"
        Me.labColor.Size = New System.Drawing.Size(31, 13)
        Me.labColor.TabIndex = 46
        Me.labColor.Text = "Color"
        '
        'comboValuesType
        '
        Me.comboValuesType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboValuesType.FormattingEnabled = True
        Me.comboValuesType.Location = New System.Drawing.Point(171, 79)
        Me.comboValuesType.Name = "comboValuesType"
        Me.comboValuesType.Size = New System.Drawing.Size(206, 21)
        Me.comboValuesType.TabIndex = 45
        '
        'labValuesType
        '
        Me.labValuesType.AutoSize = True
        Me.labValuesType.Location = New System.Drawing.Point(8, 87)
        Me.labValuesType.Name = "labValuesType"
        Me.labValuesType.Size = New System.Drawing.Size(39, 13)
        Me.labValuesType.TabIndex = 44
        Me.labValuesType.Text = "Values"
        '
        'cbSummaryStyle
        '
        Me.cbSummaryStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSummaryStyle.FormattingEnabled = True
        Me.cbSummaryStyle.Location = New System.Drawing.Point(171, 19)
        Me.cbSummaryStyle.Name = "cbSummaryStyle"
        Me.cbSummaryStyle.Size = New System.Drawing.Size(206, 21)
        Me.cbSummaryStyle.TabIndex = 43
        '
        'labStyleSummary
        '
        Me.labStyleSummary.AutoSize = True
        Me.labStyleSummary.Location = New System.Drawing.Point(8, 19)
        Me.labStyleSummary.Name = "labStyleSummary"
        Me.labStyleSummary.Size = New System.Drawing.Size(103, 13)
        Me.labStyleSummary.TabIndex = 42
        Me.labStyleSummary.Text = "Summary sheet style"
        '
        'cbTFNameSummary
        '
        Me.cbTFNameSummary.FormattingEnabled = True
        Me.cbTFNameSummary.Location = New System.Drawing.Point(171, 49)
        Me.cbTFNameSummary.Name = "cbTFNameSummary"
        Me.cbTFNameSummary.Size = New System.Drawing.Size(206, 21)
        Me.cbTFNameSummary.TabIndex = 41
        '
        'labTFNameSummary
        '
        Me.labTFNameSummary.AutoSize = True
        Me.labTFNameSummary.Location = New System.Drawing.Point(8, 52)
        Me.labTFNameSummary.Name = "labTFNameSummary"
        Me.labTFNameSummary.Size = New System.Drawing.Size(142, 13)
        Me.labTFNameSummary.TabIndex = 40
        Me.labTFNameSummary.Text = "Summary sheet ID trace field"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'usrE_Excel02
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.labTitle)
        Me.Name = "usrE_Excel02"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents butOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents butSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents labRules As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comboRules As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents labContent As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents comboNumCols As System.Windows.Forms.ComboBox
    Friend WithEvents labNumCols As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbTFNameSummary As System.Windows.Forms.ComboBox
    Friend WithEvents labTFNameSummary As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBoxCumulative As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSingle As System.Windows.Forms.CheckBox
    Friend WithEvents cbSummaryStyle As System.Windows.Forms.ComboBox
    Friend WithEvents labStyleSummary As System.Windows.Forms.Label
    Friend WithEvents labDecimals As System.Windows.Forms.Label
    Friend WithEvents comboDecimals As System.Windows.Forms.ComboBox
    Friend WithEvents comboValuesType As System.Windows.Forms.ComboBox
    Friend WithEvents labValuesType As System.Windows.Forms.Label
    Friend WithEvents comboColor As System.Windows.Forms.ComboBox
    Friend WithEvents labColor As System.Windows.Forms.Label
    Friend WithEvents chkRound As System.Windows.Forms.CheckBox
    Friend WithEvents chkIgnoreComments As System.Windows.Forms.CheckBox
    Friend WithEvents chkNameOnSameLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents labHeader As System.Windows.Forms.Label
    Friend WithEvents cb15 As System.Windows.Forms.ComboBox
    Friend WithEvents cb20 As System.Windows.Forms.ComboBox
    Friend WithEvents cb19 As System.Windows.Forms.ComboBox
    Friend WithEvents cb16 As System.Windows.Forms.ComboBox
    Friend WithEvents cb12 As System.Windows.Forms.ComboBox
    Friend WithEvents cb11 As System.Windows.Forms.ComboBox
    Friend WithEvents cb8 As System.Windows.Forms.ComboBox
    Friend WithEvents cb7 As System.Windows.Forms.ComboBox
    Friend WithEvents cb4 As System.Windows.Forms.ComboBox
    Friend WithEvents cb3 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtHdr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtHdr2 As System.Windows.Forms.TextBox
    Friend WithEvents cb18 As System.Windows.Forms.ComboBox
    Friend WithEvents comboNumRows As System.Windows.Forms.ComboBox
    Friend WithEvents cb17 As System.Windows.Forms.ComboBox
    Friend WithEvents labHeaderRows As System.Windows.Forms.Label
    Friend WithEvents cb1 As System.Windows.Forms.ComboBox
    Friend WithEvents cb2 As System.Windows.Forms.ComboBox
    Friend WithEvents cb14 As System.Windows.Forms.ComboBox
    Friend WithEvents cb5 As System.Windows.Forms.ComboBox
    Friend WithEvents cb13 As System.Windows.Forms.ComboBox
    Friend WithEvents cb6 As System.Windows.Forms.ComboBox
    Friend WithEvents cb9 As System.Windows.Forms.ComboBox
    Friend WithEvents cb10 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents labOther As System.Windows.Forms.Label
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox

End Class
