<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCycleLog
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvCycleLogs = New System.Windows.Forms.DataGridView()
        Me.SrNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuiteTableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuiteDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Result = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExecutionDuration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvCycleLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCycleLogs
        '
        Me.dgvCycleLogs.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvCycleLogs.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCycleLogs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCycleLogs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCycleLogs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SrNo, Me.SuiteTableName, Me.SuiteDescription, Me.Result, Me.ExecutionDuration})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCycleLogs.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCycleLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCycleLogs.EnableHeadersVisualStyles = False
        Me.dgvCycleLogs.GridColor = System.Drawing.Color.LightGray
        Me.dgvCycleLogs.Location = New System.Drawing.Point(0, 0)
        Me.dgvCycleLogs.Name = "dgvCycleLogs"
        Me.dgvCycleLogs.Size = New System.Drawing.Size(592, 150)
        Me.dgvCycleLogs.TabIndex = 28
        '
        'SrNo
        '
        Me.SrNo.HeaderText = "Sr.No"
        Me.SrNo.Name = "SrNo"
        Me.SrNo.ReadOnly = True
        '
        'SuiteTableName
        '
        Me.SuiteTableName.HeaderText = "Suite Table Name"
        Me.SuiteTableName.Name = "SuiteTableName"
        Me.SuiteTableName.ReadOnly = True
        '
        'SuiteDescription
        '
        Me.SuiteDescription.HeaderText = "Suite Description"
        Me.SuiteDescription.Name = "SuiteDescription"
        Me.SuiteDescription.ReadOnly = True
        '
        'Result
        '
        Me.Result.HeaderText = "Result"
        Me.Result.Name = "Result"
        Me.Result.ReadOnly = True
        '
        'ExecutionDuration
        '
        Me.ExecutionDuration.HeaderText = "Execution Duration(in Secs)"
        Me.ExecutionDuration.Name = "ExecutionDuration"
        Me.ExecutionDuration.ReadOnly = True
        '
        'ucCycleLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvCycleLogs)
        Me.Name = "ucCycleLog"
        Me.Size = New System.Drawing.Size(592, 150)
        CType(Me.dgvCycleLogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvCycleLogs As System.Windows.Forms.DataGridView
    Friend WithEvents SrNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SuiteTableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SuiteDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Result As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExecutionDuration As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
