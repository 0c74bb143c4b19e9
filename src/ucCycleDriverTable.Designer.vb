<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCycleDriverTable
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
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvCycleDriverTable = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSuiteParameters = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSuiteDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsCommented = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbTestObject = New System.Windows.Forms.ComboBox()
        CType(Me.dgvCycleDriverTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCycleDriverTable
        '
        Me.dgvCycleDriverTable.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvCycleDriverTable.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCycleDriverTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvCycleDriverTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCycleDriverTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.txtSuiteParameters, Me.txtSuiteDescription, Me.IsCommented})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCycleDriverTable.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvCycleDriverTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCycleDriverTable.EnableHeadersVisualStyles = False
        Me.dgvCycleDriverTable.GridColor = System.Drawing.Color.LightGray
        Me.dgvCycleDriverTable.Location = New System.Drawing.Point(0, 0)
        Me.dgvCycleDriverTable.Name = "dgvCycleDriverTable"
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FloralWhite
        Me.dgvCycleDriverTable.RowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvCycleDriverTable.Size = New System.Drawing.Size(296, 209)
        Me.dgvCycleDriverTable.TabIndex = 24
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "SuiteTable Name"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 175
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 175
        '
        'txtSuiteParameters
        '
        Me.txtSuiteParameters.HeaderText = "Run Status"
        Me.txtSuiteParameters.MinimumWidth = 60
        Me.txtSuiteParameters.Name = "txtSuiteParameters"
        Me.txtSuiteParameters.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.txtSuiteParameters.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtSuiteParameters.Width = 60
        '
        'txtSuiteDescription
        '
        Me.txtSuiteDescription.HeaderText = "Description"
        Me.txtSuiteDescription.MinimumWidth = 66
        Me.txtSuiteDescription.Name = "txtSuiteDescription"
        Me.txtSuiteDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtSuiteDescription.Width = 66
        '
        'IsCommented
        '
        Me.IsCommented.HeaderText = "IsCommented"
        Me.IsCommented.Name = "IsCommented"
        Me.IsCommented.Visible = False
        '
        'cmbTestObject
        '
        Me.cmbTestObject.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbTestObject.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTestObject.BackColor = System.Drawing.Color.FloralWhite
        Me.cmbTestObject.FormattingEnabled = True
        Me.cmbTestObject.Location = New System.Drawing.Point(88, 94)
        Me.cmbTestObject.Name = "cmbTestObject"
        Me.cmbTestObject.Size = New System.Drawing.Size(121, 21)
        Me.cmbTestObject.TabIndex = 29
        Me.cmbTestObject.Visible = False
        '
        'ucCycleDriverTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbTestObject)
        Me.Controls.Add(Me.dgvCycleDriverTable)
        Me.Name = "ucCycleDriverTable"
        Me.Size = New System.Drawing.Size(296, 209)
        CType(Me.dgvCycleDriverTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvCycleDriverTable As System.Windows.Forms.DataGridView
    Friend WithEvents cmbTestObject As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSuiteParameters As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSuiteDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsCommented As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
