<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucStepTable
    Inherits System.Windows.Forms.UserControl

    'Usercontrol overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvStepTable = New System.Windows.Forms.DataGridView()
        Me.StepNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTestWindowFrameName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTestObject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTestOperation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTestData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReUsableOutputData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTestDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsCommented = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbTestObject = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgvStepTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvStepTable
        '
        Me.dgvStepTable.AllowDrop = True
        Me.dgvStepTable.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvStepTable.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStepTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvStepTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStepTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StepNO, Me.colTestWindowFrameName, Me.colTestObject, Me.colTestOperation, Me.colTestData, Me.ReUsableOutputData, Me.colTestDescription, Me.IsCommented})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStepTable.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvStepTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStepTable.EnableHeadersVisualStyles = False
        Me.dgvStepTable.GridColor = System.Drawing.Color.LightGray
        Me.dgvStepTable.Location = New System.Drawing.Point(0, 0)
        Me.dgvStepTable.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvStepTable.Name = "dgvStepTable"
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Bisque
        Me.dgvStepTable.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvStepTable.Size = New System.Drawing.Size(1077, 257)
        Me.dgvStepTable.TabIndex = 27
        '
        'StepNO
        '
        Me.StepNO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.StepNO.HeaderText = "Step"
        Me.StepNO.Name = "StepNO"
        Me.StepNO.ReadOnly = True
        Me.StepNO.Width = 66
        '
        'colTestWindowFrameName
        '
        Me.colTestWindowFrameName.HeaderText = "Test Window/Frame Name"
        Me.colTestWindowFrameName.MinimumWidth = 160
        Me.colTestWindowFrameName.Name = "colTestWindowFrameName"
        Me.colTestWindowFrameName.ReadOnly = True
        Me.colTestWindowFrameName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTestWindowFrameName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTestWindowFrameName.Width = 160
        '
        'colTestObject
        '
        Me.colTestObject.HeaderText = "Test Object"
        Me.colTestObject.MinimumWidth = 130
        Me.colTestObject.Name = "colTestObject"
        Me.colTestObject.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTestObject.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTestObject.Width = 130
        '
        'colTestOperation
        '
        Me.colTestOperation.HeaderText = "Test Operation"
        Me.colTestOperation.MinimumWidth = 160
        Me.colTestOperation.Name = "colTestOperation"
        Me.colTestOperation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTestOperation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTestOperation.Width = 160
        '
        'colTestData
        '
        Me.colTestData.HeaderText = "Test Data"
        Me.colTestData.MinimumWidth = 100
        Me.colTestData.Name = "colTestData"
        Me.colTestData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ReUsableOutputData
        '
        Me.ReUsableOutputData.HeaderText = "ReUsableOutputData"
        Me.ReUsableOutputData.MinimumWidth = 115
        Me.ReUsableOutputData.Name = "ReUsableOutputData"
        Me.ReUsableOutputData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ReUsableOutputData.Width = 115
        '
        'colTestDescription
        '
        Me.colTestDescription.HeaderText = "Step Description"
        Me.colTestDescription.MinimumWidth = 82
        Me.colTestDescription.Name = "colTestDescription"
        Me.colTestDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTestDescription.Width = 82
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
        Me.cmbTestObject.Location = New System.Drawing.Point(117, 116)
        Me.cmbTestObject.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTestObject.Name = "cmbTestObject"
        Me.cmbTestObject.Size = New System.Drawing.Size(160, 24)
        Me.cmbTestObject.TabIndex = 28
        Me.cmbTestObject.Visible = False
        '
        'ucStepTable
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbTestObject)
        Me.Controls.Add(Me.dgvStepTable)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucStepTable"
        Me.Size = New System.Drawing.Size(1077, 257)
        CType(Me.dgvStepTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvStepTable As DataGridView
    Friend WithEvents cmbTestObject As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents StepNO As DataGridViewTextBoxColumn
    Friend WithEvents colTestWindowFrameName As DataGridViewTextBoxColumn
    Friend WithEvents colTestObject As DataGridViewTextBoxColumn
    Friend WithEvents colTestOperation As DataGridViewTextBoxColumn
    Friend WithEvents colTestData As DataGridViewTextBoxColumn
    Friend WithEvents ReUsableOutputData As DataGridViewTextBoxColumn
    Friend WithEvents colTestDescription As DataGridViewTextBoxColumn
    Friend WithEvents IsCommented As DataGridViewTextBoxColumn
End Class
