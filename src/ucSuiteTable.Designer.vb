<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSuiteTable
        Inherits System.Windows.Forms.UserControl

        'UserControl1 overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvSuiteTable = New System.Windows.Forms.DataGridView()
        Me.cmbTestObject = New System.Windows.Forms.ComboBox()
        Me.objDescTextBox = New System.Windows.Forms.RichTextBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.grdALMProperties = New System.Windows.Forms.PropertyGrid()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtStepTableGrpName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtStepTableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtParameters = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserParameters = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsCommented = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvSuiteTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvSuiteTable
        '
        Me.dgvSuiteTable.AllowDrop = True
        Me.dgvSuiteTable.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvSuiteTable.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuiteTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSuiteTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuiteTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.txtStepTableGrpName, Me.txtStepTableName, Me.txtParameters, Me.txtDescription, Me.UserParameters, Me.IsCommented})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSuiteTable.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSuiteTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSuiteTable.EnableHeadersVisualStyles = False
        Me.dgvSuiteTable.GridColor = System.Drawing.Color.LightGray
        Me.dgvSuiteTable.Location = New System.Drawing.Point(0, 0)
        Me.dgvSuiteTable.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvSuiteTable.Name = "dgvSuiteTable"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FloralWhite
        Me.dgvSuiteTable.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSuiteTable.Size = New System.Drawing.Size(519, 329)
        Me.dgvSuiteTable.TabIndex = 23
        '
        'cmbTestObject
        '
        Me.cmbTestObject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbTestObject.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbTestObject.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTestObject.BackColor = System.Drawing.Color.FloralWhite
        Me.cmbTestObject.FormattingEnabled = True
        Me.cmbTestObject.Location = New System.Drawing.Point(5, 47)
        Me.cmbTestObject.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTestObject.Name = "cmbTestObject"
        Me.cmbTestObject.Size = New System.Drawing.Size(121, 24)
        Me.cmbTestObject.TabIndex = 30
        Me.cmbTestObject.Visible = False
        '
        'objDescTextBox
        '
        Me.objDescTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.objDescTextBox.Location = New System.Drawing.Point(0, 0)
        Me.objDescTextBox.Name = "objDescTextBox"
        Me.objDescTextBox.Size = New System.Drawing.Size(106, 121)
        Me.objDescTextBox.TabIndex = 31
        Me.objDescTextBox.Text = ""
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 329)
        Me.Splitter1.TabIndex = 32
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(3, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 329)
        Me.Splitter2.TabIndex = 33
        Me.Splitter2.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbTestObject)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvSuiteTable)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Splitter3)
        Me.SplitContainer1.Panel2MinSize = 15
        Me.SplitContainer1.Size = New System.Drawing.Size(639, 329)
        Me.SplitContainer1.SplitterDistance = 519
        Me.SplitContainer1.TabIndex = 34
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(10, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.objDescTextBox)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.grdALMProperties)
        Me.SplitContainer2.Size = New System.Drawing.Size(106, 329)
        Me.SplitContainer2.SplitterDistance = 121
        Me.SplitContainer2.TabIndex = 33
        '
        'grdALMProperties
        '
        Me.grdALMProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdALMProperties.Location = New System.Drawing.Point(0, 0)
        Me.grdALMProperties.Name = "grdALMProperties"
        Me.grdALMProperties.Size = New System.Drawing.Size(106, 204)
        Me.grdALMProperties.TabIndex = 1
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(0, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(10, 329)
        Me.Splitter3.TabIndex = 32
        Me.Splitter3.TabStop = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'txtStepTableGrpName
        '
        Me.txtStepTableGrpName.HeaderText = "ComponentGroupName"
        Me.txtStepTableGrpName.MinimumWidth = 250
        Me.txtStepTableGrpName.Name = "txtStepTableGrpName"
        Me.txtStepTableGrpName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtStepTableGrpName.Width = 250
        '
        'txtStepTableName
        '
        Me.txtStepTableName.HeaderText = "Component Name"
        Me.txtStepTableName.MinimumWidth = 250
        Me.txtStepTableName.Name = "txtStepTableName"
        Me.txtStepTableName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.txtStepTableName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtStepTableName.Width = 250
        '
        'txtParameters
        '
        Me.txtParameters.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.txtParameters.HeaderText = "Test Data"
        Me.txtParameters.MinimumWidth = 175
        Me.txtParameters.Name = "txtParameters"
        Me.txtParameters.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.txtParameters.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtParameters.Width = 175
        '
        'txtDescription
        '
        Me.txtDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.txtDescription.HeaderText = "Description"
        Me.txtDescription.MinimumWidth = 350
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtDescription.Width = 350
        '
        'UserParameters
        '
        Me.UserParameters.HeaderText = "UserParameters"
        Me.UserParameters.MinimumWidth = 150
        Me.UserParameters.Name = "UserParameters"
        Me.UserParameters.Width = 150
        '
        'IsCommented
        '
        Me.IsCommented.HeaderText = "IsCommented"
        Me.IsCommented.MinimumWidth = 100
        Me.IsCommented.Name = "IsCommented"
        Me.IsCommented.Visible = False
        '
        'ucSuiteTable
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Splitter1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucSuiteTable"
        Me.Size = New System.Drawing.Size(645, 329)
        CType(Me.dgvSuiteTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvSuiteTable As System.Windows.Forms.DataGridView
    Friend WithEvents cmbTestObject As System.Windows.Forms.ComboBox
    Friend WithEvents objDescTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents grdALMProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtStepTableGrpName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtStepTableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtParameters As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserParameters As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsCommented As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
