<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSuiteLog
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvSuiteLogs = New System.Windows.Forms.DataGridView()
        Me.SrNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StepTableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StepDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Result = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExecutionDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvSuiteLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvSuiteLogs
        '
        Me.dgvSuiteLogs.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvSuiteLogs.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuiteLogs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvSuiteLogs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuiteLogs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SrNo, Me.StepTableName, Me.StepDescription, Me.Result, Me.ExecutionDateTime})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSuiteLogs.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvSuiteLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSuiteLogs.EnableHeadersVisualStyles = False
        Me.dgvSuiteLogs.GridColor = System.Drawing.Color.LightGray
        Me.dgvSuiteLogs.Location = New System.Drawing.Point(0, 0)
        Me.dgvSuiteLogs.Name = "dgvSuiteLogs"
        Me.dgvSuiteLogs.Size = New System.Drawing.Size(598, 150)
        Me.dgvSuiteLogs.TabIndex = 28
        '
        'SrNo
        '
        Me.SrNo.HeaderText = "Sr.No"
        Me.SrNo.Name = "SrNo"
        Me.SrNo.ReadOnly = True
        '
        'StepTableName
        '
        Me.StepTableName.HeaderText = "Step Table Name"
        Me.StepTableName.Name = "StepTableName"
        Me.StepTableName.ReadOnly = True
        '
        'StepDescription
        '
        Me.StepDescription.HeaderText = "Step Description"
        Me.StepDescription.Name = "StepDescription"
        Me.StepDescription.ReadOnly = True
        '
        'Result
        '
        Me.Result.HeaderText = "Result"
        Me.Result.Name = "Result"
        Me.Result.ReadOnly = True
        '
        'ExecutionDateTime
        '
        Me.ExecutionDateTime.HeaderText = "Execuiton Time"
        Me.ExecutionDateTime.Name = "ExecutionDateTime"
        Me.ExecutionDateTime.ReadOnly = True
        '
        'ucSuiteLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvSuiteLogs)
        Me.Name = "ucSuiteLog"
        Me.Size = New System.Drawing.Size(598, 150)
        CType(Me.dgvSuiteLogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSuiteLogs As System.Windows.Forms.DataGridView
    Friend WithEvents SrNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StepTableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StepDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Result As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExecutionDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
