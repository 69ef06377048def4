<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmI_CSVRGH
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.chkKeep = New System.Windows.Forms.CheckBox()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.comboFN = New System.Windows.Forms.ComboBox()
        Me.labFN = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLot = New System.Windows.Forms.TextBox()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOperator = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(206, 170)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(96, 33)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(334, 170)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(96, 33)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'chkKeep
        '
        Me.chkKeep.AutoSize = True
        Me.chkKeep.Location = New System.Drawing.Point(470, 137)
        Me.chkKeep.Name = "chkKeep"
        Me.chkKeep.Size = New System.Drawing.Size(142, 17)
        Me.chkKeep.TabIndex = 77
        Me.chkKeep.Text = "Keep loaded inspections"
        Me.chkKeep.UseVisualStyleBackColor = True
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labTitle.Location = New System.Drawing.Point(3, 4)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(617, 27)
        Me.labTitle.TabIndex = 76
        Me.labTitle.Text = "Import CSV File (Taylor Hobbson Roughness)"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(577, 49)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(43, 21)
        Me.Button1.TabIndex = 75
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'comboFN
        '
        Me.comboFN.FormattingEnabled = True
        Me.comboFN.Location = New System.Drawing.Point(116, 50)
        Me.comboFN.Name = "comboFN"
        Me.comboFN.Size = New System.Drawing.Size(455, 21)
        Me.comboFN.TabIndex = 74
        '
        'labFN
        '
        Me.labFN.AutoSize = True
        Me.labFN.Location = New System.Drawing.Point(4, 53)
        Me.labFN.Name = "labFN"
        Me.labFN.Size = New System.Drawing.Size(47, 13)
        Me.labFN.TabIndex = 73
        Me.labFN.Text = "CSV File"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Lot"
        '
        'txtLot
        '
        Me.txtLot.Location = New System.Drawing.Point(116, 82)
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Size = New System.Drawing.Size(137, 20)
        Me.txtLot.TabIndex = 79
        '
        'txtPartNumber
        '
        Me.txtPartNumber.Location = New System.Drawing.Point(116, 108)
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.Size = New System.Drawing.Size(137, 20)
        Me.txtPartNumber.TabIndex = 81
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Part Number"
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(116, 134)
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(137, 20)
        Me.txtOperator.TabIndex = 83
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 82
        Me.Label3.Text = "Operator"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmI_CSVRGH
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(624, 208)
        Me.Controls.Add(Me.txtOperator)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPartNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLot)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.chkKeep)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.comboFN)
        Me.Controls.Add(Me.labFN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmI_CSVRGH"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import CSV File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents chkKeep As CheckBox
    Friend WithEvents labTitle As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents comboFN As ComboBox
    Friend WithEvents labFN As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtLot As TextBox
    Friend WithEvents txtPartNumber As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtOperator As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
