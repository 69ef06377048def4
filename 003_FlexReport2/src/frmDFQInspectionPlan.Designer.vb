<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDFQInspectionPlan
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
        Me.labPlans = New System.Windows.Forms.Label()
        Me.lstPlans = New System.Windows.Forms.ListBox()
        Me.labTasks = New System.Windows.Forms.Label()
        Me.TasksGridView = New System.Windows.Forms.DataGridView()
        Me.butNewTask = New System.Windows.Forms.Button()
        Me.butInsert = New System.Windows.Forms.Button()
        Me.butCloseTask = New System.Windows.Forms.Button()
        Me.butExit = New System.Windows.Forms.Button()
        CType(Me.TasksGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labPlans
        '
        Me.labPlans.AutoSize = True
        Me.labPlans.Location = New System.Drawing.Point(12, 9)
        Me.labPlans.Name = "labPlans"
        Me.labPlans.Size = New System.Drawing.Size(160, 24)
        Me.labPlans.TabIndex = 0
        Me.labPlans.Text = "Piani di controllo"
        '
        'lstPlans
        '
        Me.lstPlans.FormattingEnabled = True
        Me.lstPlans.ItemHeight = 24
        Me.lstPlans.Location = New System.Drawing.Point(12, 36)
        Me.lstPlans.Name = "lstPlans"
        Me.lstPlans.Size = New System.Drawing.Size(300, 364)
        Me.lstPlans.TabIndex = 1
        '
        'labTasks
        '
        Me.labTasks.AutoSize = True
        Me.labTasks.Location = New System.Drawing.Point(330, 9)
        Me.labTasks.Name = "labTasks"
        Me.labTasks.Size = New System.Drawing.Size(128, 24)
        Me.labTasks.TabIndex = 2
        Me.labTasks.Text = "Ordini aperti"
        '
        'TasksGridView
        '
        Me.TasksGridView.AllowUserToAddRows = False
        Me.TasksGridView.AllowUserToDeleteRows = False
        Me.TasksGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TasksGridView.Location = New System.Drawing.Point(330, 36)
        Me.TasksGridView.MultiSelect = False
        Me.TasksGridView.Name = "TasksGridView"
        Me.TasksGridView.ReadOnly = True
        Me.TasksGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TasksGridView.Size = New System.Drawing.Size(640, 364)
        Me.TasksGridView.TabIndex = 3
        '
        'butNewTask
        '
        Me.butNewTask.Location = New System.Drawing.Point(12, 416)
        Me.butNewTask.Name = "butNewTask"
        Me.butNewTask.Size = New System.Drawing.Size(220, 50)
        Me.butNewTask.TabIndex = 4
        Me.butNewTask.Text = "Nuovo ordine"
        Me.butNewTask.UseVisualStyleBackColor = True
        '
        'butInsert
        '
        Me.butInsert.Location = New System.Drawing.Point(330, 416)
        Me.butInsert.Name = "butInsert"
        Me.butInsert.Size = New System.Drawing.Size(220, 50)
        Me.butInsert.TabIndex = 5
        Me.butInsert.Text = "Inserimento dati"
        Me.butInsert.UseVisualStyleBackColor = True
        '
        'butCloseTask
        '
        Me.butCloseTask.Location = New System.Drawing.Point(560, 416)
        Me.butCloseTask.Name = "butCloseTask"
        Me.butCloseTask.Size = New System.Drawing.Size(220, 50)
        Me.butCloseTask.TabIndex = 6
        Me.butCloseTask.Text = "Chiudi ordine"
        Me.butCloseTask.UseVisualStyleBackColor = True
        '
        'butExit
        '
        Me.butExit.Location = New System.Drawing.Point(850, 416)
        Me.butExit.Name = "butExit"
        Me.butExit.Size = New System.Drawing.Size(120, 50)
        Me.butExit.TabIndex = 7
        Me.butExit.Text = "Esci"
        Me.butExit.UseVisualStyleBackColor = True
        '
        'frmDFQInspectionPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 481)
        Me.Controls.Add(Me.butExit)
        Me.Controls.Add(Me.butCloseTask)
        Me.Controls.Add(Me.butInsert)
        Me.Controls.Add(Me.butNewTask)
        Me.Controls.Add(Me.TasksGridView)
        Me.Controls.Add(Me.labTasks)
        Me.Controls.Add(Me.lstPlans)
        Me.Controls.Add(Me.labPlans)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "frmDFQInspectionPlan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Raccolta dati manuale"
        CType(Me.TasksGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents labPlans As Label
    Friend WithEvents lstPlans As ListBox
    Friend WithEvents labTasks As Label
    Friend WithEvents TasksGridView As DataGridView
    Friend WithEvents butNewTask As Button
    Friend WithEvents butInsert As Button
    Friend WithEvents butCloseTask As Button
    Friend WithEvents butExit As Button
End Class
