<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Credentials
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
        Me.dgvCredentials = New System.Windows.Forms.DataGridView()
        Me.EnvName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EnvValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tvwCredentials = New System.Windows.Forms.TreeView()
        Me.cmsEnvironment = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdItemAddEnvironment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeleteEnvironment = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cmsEnvironmentDgv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsDeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgvCredentials, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsEnvironment.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.cmsEnvironmentDgv.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvCredentials
        '
        Me.dgvCredentials.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCredentials.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EnvName, Me.EnvValue})
        Me.dgvCredentials.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCredentials.Location = New System.Drawing.Point(0, 0)
        Me.dgvCredentials.Name = "dgvCredentials"
        Me.dgvCredentials.RowTemplate.Height = 24
        Me.dgvCredentials.Size = New System.Drawing.Size(747, 612)
        Me.dgvCredentials.TabIndex = 1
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
        'tvwCredentials
        '
        Me.tvwCredentials.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwCredentials.Location = New System.Drawing.Point(0, 0)
        Me.tvwCredentials.Name = "tvwCredentials"
        Me.tvwCredentials.Size = New System.Drawing.Size(256, 612)
        Me.tvwCredentials.TabIndex = 0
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
        Me.SplitContainer1.Location = New System.Drawing.Point(-24, -3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvwCredentials)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvCredentials)
        Me.SplitContainer1.Size = New System.Drawing.Size(1007, 612)
        Me.SplitContainer1.SplitterDistance = 256
        Me.SplitContainer1.TabIndex = 3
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
        'Credentials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(959, 606)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Credentials"
        Me.Text = "Credentials"
        CType(Me.dgvCredentials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsEnvironment.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.cmsEnvironmentDgv.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvCredentials As System.Windows.Forms.DataGridView
    Friend WithEvents EnvName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnvValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tvwCredentials As System.Windows.Forms.TreeView
    Friend WithEvents cmsEnvironment As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdItemAddEnvironment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsDeleteEnvironment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmsEnvironmentDgv As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsDeleteRows As System.Windows.Forms.ToolStripMenuItem
End Class
