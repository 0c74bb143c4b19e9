<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucStepLog
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvStepLogs = New System.Windows.Forms.DataGridView()
        Me.TestCaseNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StepToExecute = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActualResult = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Result = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExecutionDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StepExecutionTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Image = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.dgvStepLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvStepLogs
        '
        Me.dgvStepLogs.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvStepLogs.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStepLogs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvStepLogs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStepLogs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TestCaseNo, Me.StepToExecute, Me.ActualResult, Me.Result, Me.ExecutionDateTime, Me.StepExecutionTime, Me.Image})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStepLogs.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvStepLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStepLogs.EnableHeadersVisualStyles = False
        Me.dgvStepLogs.GridColor = System.Drawing.Color.LightGray
        Me.dgvStepLogs.Location = New System.Drawing.Point(0, 0)
        Me.dgvStepLogs.Name = "dgvStepLogs"
        Me.dgvStepLogs.Size = New System.Drawing.Size(650, 150)
        Me.dgvStepLogs.TabIndex = 28
        '
        'TestCaseNo
        '
        Me.TestCaseNo.HeaderText = "Test Case No"
        Me.TestCaseNo.Name = "TestCaseNo"
        Me.TestCaseNo.ReadOnly = True
        '
        'StepToExecute
        '
        Me.StepToExecute.HeaderText = "Step To Execute"
        Me.StepToExecute.Name = "StepToExecute"
        Me.StepToExecute.ReadOnly = True
        '
        'ActualResult
        '
        Me.ActualResult.HeaderText = "Actual Result"
        Me.ActualResult.Name = "ActualResult"
        Me.ActualResult.ReadOnly = True
        '
        'Result
        '
        Me.Result.HeaderText = "Result"
        Me.Result.Name = "Result"
        Me.Result.ReadOnly = True
        '
        'ExecutionDateTime
        '
        Me.ExecutionDateTime.HeaderText = "Execution Date & Time"
        Me.ExecutionDateTime.Name = "ExecutionDateTime"
        Me.ExecutionDateTime.ReadOnly = True
        '
        'StepExecutionTime
        '
        Me.StepExecutionTime.HeaderText = "Step Execution Time"
        Me.StepExecutionTime.Name = "StepExecutionTime"
        Me.StepExecutionTime.ReadOnly = True
        '
        'Image
        '
        Me.Image.HeaderText = "Image"
        Me.Image.Name = "Image"
        '
        'ucStepLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvStepLogs)
        Me.Name = "ucStepLog"
        Me.Size = New System.Drawing.Size(650, 150)
        CType(Me.dgvStepLogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvStepLogs As System.Windows.Forms.DataGridView
    Friend WithEvents TestCaseNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StepToExecute As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActualResult As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Result As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExecutionDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StepExecutionTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Image As System.Windows.Forms.DataGridViewImageColumn
End Class
