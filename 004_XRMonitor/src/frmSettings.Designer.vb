<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labMaxViewedItems = New System.Windows.Forms.Label()
        Me.numMaxViewedItems = New System.Windows.Forms.NumericUpDown()
        Me.labSample = New System.Windows.Forms.Label()
        Me.numSample = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.numMaxViewedItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labMaxViewedItems
        '
        Me.labMaxViewedItems.AutoSize = True
        Me.labMaxViewedItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labMaxViewedItems.Location = New System.Drawing.Point(12, 20)
        Me.labMaxViewedItems.Name = "labMaxViewedItems"
        Me.labMaxViewedItems.Size = New System.Drawing.Size(150, 20)
        Me.labMaxViewedItems.TabIndex = 0
        Me.labMaxViewedItems.Text = "Punti visualizzati"
        '
        'numMaxViewedItems
        '
        Me.numMaxViewedItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numMaxViewedItems.Location = New System.Drawing.Point(200, 18)
        Me.numMaxViewedItems.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numMaxViewedItems.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMaxViewedItems.Name = "numMaxViewedItems"
        Me.numMaxViewedItems.Size = New System.Drawing.Size(100, 26)
        Me.numMaxViewedItems.TabIndex = 1
        Me.numMaxViewedItems.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'labSample
        '
        Me.labSample.AutoSize = True
        Me.labSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSample.Location = New System.Drawing.Point(12, 60)
        Me.labSample.Name = "labSample"
        Me.labSample.Size = New System.Drawing.Size(150, 20)
        Me.labSample.TabIndex = 2
        Me.labSample.Text = "Campione"
        '
        'numSample
        '
        Me.numSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numSample.Location = New System.Drawing.Point(200, 58)
        Me.numSample.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numSample.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSample.Name = "numSample"
        Me.numSample.Size = New System.Drawing.Size(100, 26)
        Me.numSample.TabIndex = 3
        Me.numSample.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(94, 105)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 32)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(200, 105)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 32)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Annulla"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(316, 152)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.numSample)
        Me.Controls.Add(Me.labSample)
        Me.Controls.Add(Me.numMaxViewedItems)
        Me.Controls.Add(Me.labMaxViewedItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferenze"
        CType(Me.numMaxViewedItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents labMaxViewedItems As Label
    Friend WithEvents numMaxViewedItems As NumericUpDown
    Friend WithEvents labSample As Label
    Friend WithEvents numSample As NumericUpDown
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
End Class
