<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDFQPCD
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
        Me.chkTUS = New System.Windows.Forms.CheckBox()
        Me.comboTUS = New System.Windows.Forms.ComboBox()
        Me.chkCRI = New System.Windows.Forms.CheckBox()
        Me.txtCRI = New System.Windows.Forms.TextBox()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(110, 152)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(190, 34)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(345, 152)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(190, 34)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'chkTUS
        '
        Me.chkTUS.AutoSize = True
        Me.chkTUS.Location = New System.Drawing.Point(20, 52)
        Me.chkTUS.Name = "chkTUS"
        Me.chkTUS.Size = New System.Drawing.Size(276, 17)
        Me.chkTUS.TabIndex = 1
        Me.chkTUS.Text = "Esportare quote con utilizzo tol superiori a %  (0 - tutti)"
        Me.chkTUS.UseVisualStyleBackColor = True
        '
        'comboTUS
        '
        Me.comboTUS.FormattingEnabled = True
        Me.comboTUS.Items.AddRange(New Object() {"50", "75", "100"})
        Me.comboTUS.Location = New System.Drawing.Point(345, 52)
        Me.comboTUS.Name = "comboTUS"
        Me.comboTUS.Size = New System.Drawing.Size(75, 21)
        Me.comboTUS.TabIndex = 2
        Me.comboTUS.Text = "100"
        '
        'chkCRI
        '
        Me.chkCRI.AutoSize = True
        Me.chkCRI.Location = New System.Drawing.Point(20, 110)
        Me.chkCRI.Name = "chkCRI"
        Me.chkCRI.Size = New System.Drawing.Size(280, 17)
        Me.chkCRI.TabIndex = 3
        Me.chkCRI.Text = "Esportare quote con K2005 pari a (elenco "","": es: 2,3)"
        Me.chkCRI.UseVisualStyleBackColor = True
        '
        'txtCRI
        '
        Me.txtCRI.Location = New System.Drawing.Point(345, 107)
        Me.txtCRI.Name = "txtCRI"
        Me.txtCRI.Size = New System.Drawing.Size(75, 20)
        Me.txtCRI.TabIndex = 4
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labTitle.Location = New System.Drawing.Point(17, 9)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(635, 27)
        Me.labTitle.TabIndex = 18
        Me.labTitle.Text = "Esportazione"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(76, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "OR"
        '
        'frmDFQPCD
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(664, 211)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.txtCRI)
        Me.Controls.Add(Me.chkCRI)
        Me.Controls.Add(Me.comboTUS)
        Me.Controls.Add(Me.chkTUS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDFQPCD"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filtri export"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents chkTUS As CheckBox
    Friend WithEvents comboTUS As ComboBox
    Friend WithEvents chkCRI As CheckBox
    Friend WithEvents txtCRI As TextBox
    Friend WithEvents labTitle As Label
    Friend WithEvents Label1 As Label
End Class
