<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnvironmentDetails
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
        Me.components = New System.ComponentModel.Container()
        Me.tvwEnvironment = New System.Windows.Forms.TreeView()
        Me.dgvEnvTable = New System.Windows.Forms.DataGridView()
        Me.EnvName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EnvValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsEnvironment = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdItemAddEnvironment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeleteEnvironment = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cmsEnvironmentDgv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsDeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgvEnvTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsEnvironment.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.cmsEnvironmentDgv.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvwEnvironment
        '
        Me.tvwEnvironment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwEnvironment.Location = New System.Drawing.Point(0, 0)
        Me.tvwEnvironment.Name = "tvwEnvironment"
        Me.tvwEnvironment.Size = New System.Drawing.Size(256, 612)
        Me.tvwEnvironment.TabIndex = 0
        '
        'dgvEnvTable
        '
        Me.dgvEnvTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEnvTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EnvName, Me.EnvValue})
        Me.dgvEnvTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEnvTable.Location = New System.Drawing.Point(0, 0)
        Me.dgvEnvTable.Name = "dgvEnvTable"
        Me.dgvEnvTable.RowTemplate.Height = 24
        Me.dgvEnvTable.Size = New System.Drawing.Size(747, 612)
        Me.dgvEnvTable.TabIndex = 1
        '
        'EnvName
        '
        Me.EnvName.HeaderText = "Name"
        Me.EnvName.MinimumWidth = 200
        Me.EnvName.Name = "EnvName"
        Me.EnvName.Width = 200
        '
        'EnvValue
        '
        Me.EnvValue.HeaderText = "Value"
        Me.EnvValue.MinimumWidth = 350
        Me.EnvValue.Name = "EnvValue"
        Me.EnvValue.Width = 450
        '
        'cmsEnvironment
        '
        Me.cmsEnvironment.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsEnvironment.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdItemAddEnvironment, Me.cmsDeleteEnvironment})
        Me.cmsEnvironment.Name = "cmsEnvironment"
        Me.cmsEnvironment.Size = New System.Drawing.Size(204, 48)
        '
        'cmdItemAddEnvironment
        '
        Me.cmdItemAddEnvironment.Name = "cmdItemAddEnvironment"
        Me.cmdItemAddEnvironment.Size = New System.Drawing.Size(203, 22)
        Me.cmdItemAddEnvironment.Text = "Add Environment"
        '
        'cmsDeleteEnvironment
        '
        Me.cmsDeleteEnvironment.Name = "cmsDeleteEnvironment"
        Me.cmsDeleteEnvironment.Size = New System.Drawing.Size(203, 22)
        Me.cmsDeleteEnvironment.Text = "Delete Environment"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvwEnvironment)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvEnvTable)
        Me.SplitContainer1.Size = New System.Drawing.Size(1007, 612)
        Me.SplitContainer1.SplitterDistance = 256
        Me.SplitContainer1.TabIndex = 2
        '
        'cmsEnvironmentDgv
        '
        Me.cmsEnvironmentDgv.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsEnvironmentDgv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsDeleteRows})
        Me.cmsEnvironmentDgv.Name = "cmsEnvironmentDgv"
        Me.cmsEnvironmentDgv.Size = New System.Drawing.Size(152, 26)
        '
        'cmsDeleteRows
        '
        Me.cmsDeleteRows.Name = "cmsDeleteRows"
        Me.cmsDeleteRows.Size = New System.Drawing.Size(151, 22)
        Me.cmsDeleteRows.Text = "DeleteRows"
        '
        'EnvironmentDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 613)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "EnvironmentDetails"
        Me.Text = "Environment Details"
        CType(Me.dgvEnvTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsEnvironment.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.cmsEnvironmentDgv.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvwEnvironment As System.Windows.Forms.TreeView
    Friend WithEvents dgvEnvTable As DataGridView
    Friend WithEvents cmsEnvironment As ContextMenuStrip
    Friend WithEvents cmdItemAddEnvironment As ToolStripMenuItem
    Friend WithEvents cmsDeleteEnvironment As ToolStripMenuItem
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents EnvName As DataGridViewTextBoxColumn
    Friend WithEvents EnvValue As DataGridViewTextBoxColumn
    Friend WithEvents cmsEnvironmentDgv As ContextMenuStrip
    Friend WithEvents cmsDeleteRows As ToolStripMenuItem
End Class
