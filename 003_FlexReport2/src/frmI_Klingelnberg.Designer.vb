<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmI_Klingelnberg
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
        Me.chkKeep = New System.Windows.Forms.CheckBox()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.comboFN = New System.Windows.Forms.ComboBox()
        Me.labFN = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'chkKeep
        '
        Me.chkKeep.AutoSize = True
        Me.chkKeep.Location = New System.Drawing.Point(7, 104)
        Me.chkKeep.Name = "chkKeep"
        Me.chkKeep.Size = New System.Drawing.Size(142, 17)
        Me.chkKeep.TabIndex = 65
        Me.chkKeep.Text = "Keep loaded inspections"
        Me.chkKeep.UseVisualStyleBackColor = True
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labTitle.Location = New System.Drawing.Point(4, 9)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(617, 27)
        Me.labTitle.TabIndex = 64
        Me.labTitle.Text = "Import Klingelnberg CSV File"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(578, 63)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(43, 21)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'comboFN
        '
        Me.comboFN.FormattingEnabled = True
        Me.comboFN.Location = New System.Drawing.Point(117, 63)
        Me.comboFN.Name = "comboFN"
        Me.comboFN.Size = New System.Drawing.Size(455, 21)
        Me.comboFN.TabIndex = 62
        '
        'labFN
        '
        Me.labFN.AutoSize = True
        Me.labFN.Location = New System.Drawing.Point(4, 63)
        Me.labFN.Name = "labFN"
        Me.labFN.Size = New System.Drawing.Size(47, 13)
        Me.labFN.TabIndex = 61
        Me.labFN.Text = "CSV File"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(158, 135)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(122, 33)
        Me.Button3.TabIndex = 67
        Me.Button3.Text = "Cancel"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(352, 135)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 33)
        Me.Button2.TabIndex = 66
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmI_Klingelnberg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 182)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.chkKeep)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.comboFN)
        Me.Controls.Add(Me.labFN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmI_Klingelnberg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Klingelnberg CSV import"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkKeep As CheckBox
    Friend WithEvents labTitle As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents comboFN As ComboBox
    Friend WithEvents labFN As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
