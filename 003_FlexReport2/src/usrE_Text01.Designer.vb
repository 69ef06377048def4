<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usrE_Text01
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrE_Text01))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.labRules = New System.Windows.Forms.ToolStripLabel()
        Me.comboRules = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.butOpen = New System.Windows.Forms.ToolStripButton()
        Me.butSave = New System.Windows.Forms.ToolStripButton()
        Me.buDelete = New System.Windows.Forms.ToolStripButton()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.labHeader = New System.Windows.Forms.Label()
        Me.txtHeaderMask = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.labComment = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.txtDimNameMask = New System.Windows.Forms.TextBox()
        Me.labDimName = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.txtDimLineMask = New System.Windows.Forms.TextBox()
        Me.labDimLine = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.labFooter = New System.Windows.Forms.Label()
        Me.txtFooter = New System.Windows.Forms.TextBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.labZeroOut = New System.Windows.Forms.Label()
        Me.comboZeroOut = New System.Windows.Forms.ComboBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.comboZeroTols = New System.Windows.Forms.ComboBox()
        Me.labZeroTols = New System.Windows.Forms.Label()
        Me.comboPatterMode = New System.Windows.Forms.ComboBox()
        Me.labPatternMode = New System.Windows.Forms.Label()
        Me.txtDecimals = New System.Windows.Forms.TextBox()
        Me.labDecimals = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.labFont = New System.Windows.Forms.Label()
        Me.butFont = New System.Windows.Forms.Button()
        Me.butGenerate = New System.Windows.Forms.Button()
        Me.txtPreview = New System.Windows.Forms.TextBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ToolStrip2.TabIndex = 23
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
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.DarkCyan
        Me.labTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.labTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.ForeColor = System.Drawing.Color.White
        Me.labTitle.Location = New System.Drawing.Point(0, 0)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(860, 30)
        Me.labTitle.TabIndex = 24
        Me.labTitle.Text = "Impostazione per file delle regole (esportazione su Testo del tipo 01)"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labHeader
        '
        Me.labHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labHeader.BackColor = System.Drawing.SystemColors.Control
        Me.labHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labHeader.Location = New System.Drawing.Point(6, 5)
        Me.labHeader.Name = "labHeader"
        Me.labHeader.Size = New System.Drawing.Size(837, 34)
        Me.labHeader.TabIndex = 1
        Me.labHeader.Text = "Header Table"
        Me.labHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHeaderMask
        '
        Me.txtHeaderMask.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeaderMask.Location = New System.Drawing.Point(6, 40)
        Me.txtHeaderMask.Multiline = True
        Me.txtHeaderMask.Name = "txtHeaderMask"
        Me.txtHeaderMask.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHeaderMask.Size = New System.Drawing.Size(837, 201)
        Me.txtHeaderMask.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(0, 33)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(857, 375)
        Me.TabControl1.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.txtHeaderMask)
        Me.TabPage1.Controls.Add(Me.labHeader)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(849, 349)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Header"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 247)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(840, 96)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Controls.Add(Me.txtComment)
        Me.TabPage2.Controls.Add(Me.labComment)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(849, 349)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dimension Comments"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(3, 250)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(840, 96)
        Me.TextBox2.TabIndex = 11
        Me.TextBox2.Text = "*** Comment ***" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use $COMMENT$ to indicate the formatting rule for the comments" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Any separator " &
    "lines or line feeds will be also added" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtComment
        '
        Me.txtComment.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.Location = New System.Drawing.Point(6, 42)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(837, 87)
        Me.txtComment.TabIndex = 10
        '
        'labComment
        '
        Me.labComment.BackColor = System.Drawing.SystemColors.Control
        Me.labComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labComment.Location = New System.Drawing.Point(6, 6)
        Me.labComment.Name = "labComment"
        Me.labComment.Size = New System.Drawing.Size(837, 33)
        Me.labComment.TabIndex = 9
        Me.labComment.Text = "Comment"
        Me.labComment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBox3)
        Me.TabPage3.Controls.Add(Me.txtDimNameMask)
        Me.TabPage3.Controls.Add(Me.labDimName)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(849, 349)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dimension Name"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(3, 250)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(840, 96)
        Me.TextBox3.TabIndex = 8
        Me.TextBox3.Text = "*** Dimension Name ***" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Available codes : $NAME$ for dimension name and $REF$ for element " &
    "reference" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtDimNameMask
        '
        Me.txtDimNameMask.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDimNameMask.Location = New System.Drawing.Point(3, 40)
        Me.txtDimNameMask.Multiline = True
        Me.txtDimNameMask.Name = "txtDimNameMask"
        Me.txtDimNameMask.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDimNameMask.Size = New System.Drawing.Size(843, 95)
        Me.txtDimNameMask.TabIndex = 6
        '
        'labDimName
        '
        Me.labDimName.BackColor = System.Drawing.SystemColors.Control
        Me.labDimName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labDimName.Location = New System.Drawing.Point(4, 5)
        Me.labDimName.Name = "labDimName"
        Me.labDimName.Size = New System.Drawing.Size(842, 32)
        Me.labDimName.TabIndex = 7
        Me.labDimName.Text = "Dimension Name"
        Me.labDimName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBox4)
        Me.TabPage4.Controls.Add(Me.txtDimLineMask)
        Me.TabPage4.Controls.Add(Me.labDimLine)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(849, 349)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Dimension Data"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(3, 180)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(840, 166)
        Me.TextBox4.TabIndex = 9
        Me.TextBox4.Text = resources.GetString("TextBox4.Text")
        '
        'txtDimLineMask
        '
        Me.txtDimLineMask.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDimLineMask.Location = New System.Drawing.Point(3, 39)
        Me.txtDimLineMask.Name = "txtDimLineMask"
        Me.txtDimLineMask.Size = New System.Drawing.Size(843, 22)
        Me.txtDimLineMask.TabIndex = 7
        '
        'labDimLine
        '
        Me.labDimLine.BackColor = System.Drawing.SystemColors.Control
        Me.labDimLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labDimLine.Location = New System.Drawing.Point(3, 6)
        Me.labDimLine.Name = "labDimLine"
        Me.labDimLine.Size = New System.Drawing.Size(843, 30)
        Me.labDimLine.TabIndex = 8
        Me.labDimLine.Text = "Dimension Line"
        Me.labDimLine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TextBox5)
        Me.TabPage5.Controls.Add(Me.labFooter)
        Me.TabPage5.Controls.Add(Me.txtFooter)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(849, 349)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Footer"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(3, 250)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(840, 96)
        Me.TextBox5.TabIndex = 10
        Me.TextBox5.Text = resources.GetString("TextBox5.Text")
        '
        'labFooter
        '
        Me.labFooter.BackColor = System.Drawing.SystemColors.Control
        Me.labFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labFooter.Location = New System.Drawing.Point(3, 6)
        Me.labFooter.Name = "labFooter"
        Me.labFooter.Size = New System.Drawing.Size(840, 30)
        Me.labFooter.TabIndex = 9
        Me.labFooter.Text = "Footer"
        Me.labFooter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFooter
        '
        Me.txtFooter.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooter.Location = New System.Drawing.Point(3, 39)
        Me.txtFooter.Multiline = True
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFooter.Size = New System.Drawing.Size(840, 95)
        Me.txtFooter.TabIndex = 7
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.labZeroOut)
        Me.TabPage6.Controls.Add(Me.comboZeroOut)
        Me.TabPage6.Controls.Add(Me.TextBox6)
        Me.TabPage6.Controls.Add(Me.comboZeroTols)
        Me.TabPage6.Controls.Add(Me.labZeroTols)
        Me.TabPage6.Controls.Add(Me.comboPatterMode)
        Me.TabPage6.Controls.Add(Me.labPatternMode)
        Me.TabPage6.Controls.Add(Me.txtDecimals)
        Me.TabPage6.Controls.Add(Me.labDecimals)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(849, 349)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Settings"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'labZeroOut
        '
        Me.labZeroOut.AutoSize = True
        Me.labZeroOut.Location = New System.Drawing.Point(14, 138)
        Me.labZeroOut.Name = "labZeroOut"
        Me.labZeroOut.Size = New System.Drawing.Size(52, 13)
        Me.labZeroOut.TabIndex = 15
        Me.labZeroOut.Text = "Zero Dev"
        '
        'comboZeroOut
        '
        Me.comboZeroOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboZeroOut.FormattingEnabled = True
        Me.comboZeroOut.Location = New System.Drawing.Point(115, 135)
        Me.comboZeroOut.Name = "comboZeroOut"
        Me.comboZeroOut.Size = New System.Drawing.Size(155, 21)
        Me.comboZeroOut.TabIndex = 14
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(293, 3)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(553, 112)
        Me.TextBox6.TabIndex = 13
        Me.TextBox6.Text = "Pattern mode ""Place holder"" will keep the positional location of the codes (left or" &
    " right aligned depending of string or number)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pattern mode ""Separa" &
    "tor"" will simply replace the codes with values."
        '
        'comboZeroTols
        '
        Me.comboZeroTols.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboZeroTols.FormattingEnabled = True
        Me.comboZeroTols.Location = New System.Drawing.Point(115, 94)
        Me.comboZeroTols.Name = "comboZeroTols"
        Me.comboZeroTols.Size = New System.Drawing.Size(155, 21)
        Me.comboZeroTols.TabIndex = 12
        '
        'labZeroTols
        '
        Me.labZeroTols.AutoSize = True
        Me.labZeroTols.Location = New System.Drawing.Point(14, 96)
        Me.labZeroTols.Name = "labZeroTols"
        Me.labZeroTols.Size = New System.Drawing.Size(52, 13)
        Me.labZeroTols.TabIndex = 11
        Me.labZeroTols.Text = "Zero Tols"
        '
        'comboPatterMode
        '
        Me.comboPatterMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPatterMode.FormattingEnabled = True
        Me.comboPatterMode.Location = New System.Drawing.Point(115, 56)
        Me.comboPatterMode.Name = "comboPatterMode"
        Me.comboPatterMode.Size = New System.Drawing.Size(155, 21)
        Me.comboPatterMode.TabIndex = 10
        '
        'labPatternMode
        '
        Me.labPatternMode.AutoSize = True
        Me.labPatternMode.Location = New System.Drawing.Point(14, 58)
        Me.labPatternMode.Name = "labPatternMode"
        Me.labPatternMode.Size = New System.Drawing.Size(70, 13)
        Me.labPatternMode.TabIndex = 9
        Me.labPatternMode.Text = "Pattern mode"
        '
        'txtDecimals
        '
        Me.txtDecimals.Location = New System.Drawing.Point(113, 11)
        Me.txtDecimals.Name = "txtDecimals"
        Me.txtDecimals.Size = New System.Drawing.Size(79, 20)
        Me.txtDecimals.TabIndex = 8
        '
        'labDecimals
        '
        Me.labDecimals.AutoSize = True
        Me.labDecimals.Location = New System.Drawing.Point(14, 14)
        Me.labDecimals.Name = "labDecimals"
        Me.labDecimals.Size = New System.Drawing.Size(72, 13)
        Me.labDecimals.TabIndex = 7
        Me.labDecimals.Text = "Punti decimali"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.labFont)
        Me.TabPage7.Controls.Add(Me.butFont)
        Me.TabPage7.Controls.Add(Me.butGenerate)
        Me.TabPage7.Controls.Add(Me.txtPreview)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(849, 349)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Test & pre-view"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'labFont
        '
        Me.labFont.AutoSize = True
        Me.labFont.Location = New System.Drawing.Point(309, 11)
        Me.labFont.Name = "labFont"
        Me.labFont.Size = New System.Drawing.Size(73, 13)
        Me.labFont.TabIndex = 19
        Me.labFont.Text = "Selected Font"
        '
        'butFont
        '
        Me.butFont.Location = New System.Drawing.Point(156, 3)
        Me.butFont.Name = "butFont"
        Me.butFont.Size = New System.Drawing.Size(147, 29)
        Me.butFont.TabIndex = 18
        Me.butFont.Text = "Select Font..."
        Me.butFont.UseVisualStyleBackColor = True
        '
        'butGenerate
        '
        Me.butGenerate.Location = New System.Drawing.Point(3, 3)
        Me.butGenerate.Name = "butGenerate"
        Me.butGenerate.Size = New System.Drawing.Size(147, 29)
        Me.butGenerate.TabIndex = 17
        Me.butGenerate.Text = "Test"
        Me.butGenerate.UseVisualStyleBackColor = True
        '
        'txtPreview
        '
        Me.txtPreview.Location = New System.Drawing.Point(3, 38)
        Me.txtPreview.Multiline = True
        Me.txtPreview.Name = "txtPreview"
        Me.txtPreview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPreview.Size = New System.Drawing.Size(843, 308)
        Me.txtPreview.TabIndex = 16
        '
        'usrE_Text01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Name = "usrE_Text01"
        Me.Size = New System.Drawing.Size(860, 450)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents labRules As ToolStripLabel
    Friend WithEvents comboRules As ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents butOpen As ToolStripButton
    Friend WithEvents butSave As ToolStripButton
    Friend WithEvents buDelete As ToolStripButton
    Friend WithEvents labTitle As Label
    Friend WithEvents labHeader As Label
    Friend WithEvents txtHeaderMask As TextBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents txtComment As TextBox
    Friend WithEvents labComment As Label
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents txtDimNameMask As TextBox
    Friend WithEvents labDimName As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents txtDimLineMask As TextBox
    Friend WithEvents labDimLine As Label
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents labFooter As Label
    Friend WithEvents txtFooter As TextBox
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents comboZeroTols As ComboBox
    Friend WithEvents labZeroTols As Label
    Friend WithEvents comboPatterMode As ComboBox
    Friend WithEvents labPatternMode As Label
    Friend WithEvents txtDecimals As TextBox
    Friend WithEvents labDecimals As Label
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents labFont As Label
    Friend WithEvents butFont As Button
    Friend WithEvents butGenerate As Button
    Friend WithEvents txtPreview As TextBox
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents labZeroOut As Label
    Friend WithEvents comboZeroOut As ComboBox
End Class
