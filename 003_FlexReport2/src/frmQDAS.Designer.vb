<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQDAS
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.butPCDMIS = New System.Windows.Forms.Button()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.butDFQFolder = New System.Windows.Forms.Button()
        Me.labDFQName = New System.Windows.Forms.Label()
        Me.chkOverride = New System.Windows.Forms.CheckBox()
        Me.PanelOptions = New System.Windows.Forms.Panel()
        Me.txtDFQFolder = New System.Windows.Forms.TextBox()
        Me.txtDFQName = New System.Windows.Forms.TextBox()
        Me.labDFQFolder = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PanelDefault = New System.Windows.Forms.Panel()
        Me.labFolderDefault = New System.Windows.Forms.Label()
        Me.labNameDefault = New System.Windows.Forms.Label()
        Me.PanelOptions.SuspendLayout()
        Me.PanelDefault.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(462, 149)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(180, 34)
        Me.Cancel_Button.TabIndex = 36
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(246, 149)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(190, 34)
        Me.OK_Button.TabIndex = 35
        Me.OK_Button.Text = "Esporta"
        '
        'butPCDMIS
        '
        Me.butPCDMIS.Location = New System.Drawing.Point(20, 149)
        Me.butPCDMIS.Name = "butPCDMIS"
        Me.butPCDMIS.Size = New System.Drawing.Size(187, 34)
        Me.butPCDMIS.TabIndex = 34
        Me.butPCDMIS.Text = "Crea commando in PC-DMIS"
        Me.butPCDMIS.UseVisualStyleBackColor = True
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labTitle.Location = New System.Drawing.Point(12, 9)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(636, 27)
        Me.labTitle.TabIndex = 33
        Me.labTitle.Text = "Esportazione"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butDFQFolder
        '
        Me.butDFQFolder.Location = New System.Drawing.Point(579, 29)
        Me.butDFQFolder.Name = "butDFQFolder"
        Me.butDFQFolder.Size = New System.Drawing.Size(34, 20)
        Me.butDFQFolder.TabIndex = 39
        Me.butDFQFolder.Text = "..."
        Me.butDFQFolder.UseVisualStyleBackColor = True
        '
        'labDFQName
        '
        Me.labDFQName.AutoSize = True
        Me.labDFQName.Location = New System.Drawing.Point(2, 6)
        Me.labDFQName.Name = "labDFQName"
        Me.labDFQName.Size = New System.Drawing.Size(76, 13)
        Me.labDFQName.TabIndex = 37
        Me.labDFQName.Text = "Nome file DFQ"
        '
        'chkOverride
        '
        Me.chkOverride.AutoSize = True
        Me.chkOverride.Location = New System.Drawing.Point(21, 126)
        Me.chkOverride.Name = "chkOverride"
        Me.chkOverride.Size = New System.Drawing.Size(205, 17)
        Me.chkOverride.TabIndex = 40
        Me.chkOverride.Text = "Override standrad file name and folder"
        Me.chkOverride.UseVisualStyleBackColor = True
        '
        'PanelOptions
        '
        Me.PanelOptions.Controls.Add(Me.txtDFQFolder)
        Me.PanelOptions.Controls.Add(Me.txtDFQName)
        Me.PanelOptions.Controls.Add(Me.labDFQFolder)
        Me.PanelOptions.Controls.Add(Me.labDFQName)
        Me.PanelOptions.Controls.Add(Me.butDFQFolder)
        Me.PanelOptions.Location = New System.Drawing.Point(15, 53)
        Me.PanelOptions.Name = "PanelOptions"
        Me.PanelOptions.Size = New System.Drawing.Size(628, 59)
        Me.PanelOptions.TabIndex = 41
        '
        'txtDFQFolder
        '
        Me.txtDFQFolder.Location = New System.Drawing.Point(88, 30)
        Me.txtDFQFolder.Name = "txtDFQFolder"
        Me.txtDFQFolder.Size = New System.Drawing.Size(485, 20)
        Me.txtDFQFolder.TabIndex = 43
        '
        'txtDFQName
        '
        Me.txtDFQName.Location = New System.Drawing.Point(88, 6)
        Me.txtDFQName.Name = "txtDFQName"
        Me.txtDFQName.Size = New System.Drawing.Size(246, 20)
        Me.txtDFQName.TabIndex = 42
        '
        'labDFQFolder
        '
        Me.labDFQFolder.AutoSize = True
        Me.labDFQFolder.Location = New System.Drawing.Point(3, 33)
        Me.labDFQFolder.Name = "labDFQFolder"
        Me.labDFQFolder.Size = New System.Drawing.Size(67, 13)
        Me.labDFQFolder.TabIndex = 41
        Me.labDFQFolder.Text = "Cartella DFQ"
        '
        'PanelDefault
        '
        Me.PanelDefault.Controls.Add(Me.labFolderDefault)
        Me.PanelDefault.Controls.Add(Me.labNameDefault)
        Me.PanelDefault.Location = New System.Drawing.Point(15, 53)
        Me.PanelDefault.Name = "PanelDefault"
        Me.PanelDefault.Size = New System.Drawing.Size(628, 59)
        Me.PanelDefault.TabIndex = 44
        '
        'labFolderDefault
        '
        Me.labFolderDefault.AutoSize = True
        Me.labFolderDefault.Location = New System.Drawing.Point(3, 33)
        Me.labFolderDefault.Name = "labFolderDefault"
        Me.labFolderDefault.Size = New System.Drawing.Size(67, 13)
        Me.labFolderDefault.TabIndex = 41
        Me.labFolderDefault.Text = "Cartella DFQ"
        '
        'labNameDefault
        '
        Me.labNameDefault.AutoSize = True
        Me.labNameDefault.Location = New System.Drawing.Point(2, 6)
        Me.labNameDefault.Name = "labNameDefault"
        Me.labNameDefault.Size = New System.Drawing.Size(76, 13)
        Me.labNameDefault.TabIndex = 37
        Me.labNameDefault.Text = "Nome file DFQ"
        '
        'frmQDAS
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 211)
        Me.Controls.Add(Me.PanelDefault)
        Me.Controls.Add(Me.PanelOptions)
        Me.Controls.Add(Me.chkOverride)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.butPCDMIS)
        Me.Controls.Add(Me.labTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQDAS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DFQ Export"
        Me.PanelOptions.ResumeLayout(False)
        Me.PanelOptions.PerformLayout()
        Me.PanelDefault.ResumeLayout(False)
        Me.PanelDefault.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents butPCDMIS As Button
    Friend WithEvents labTitle As Label
    Friend WithEvents butDFQFolder As Button
    Friend WithEvents labDFQName As Label
    Friend WithEvents chkOverride As CheckBox
    Friend WithEvents PanelOptions As Panel
    Friend WithEvents txtDFQFolder As TextBox
    Friend WithEvents txtDFQName As TextBox
    Friend WithEvents labDFQFolder As Label
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents PanelDefault As Panel
    Friend WithEvents labFolderDefault As Label
    Friend WithEvents labNameDefault As Label
End Class
