<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucTestData
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvTestData = New System.Windows.Forms.DataGridView()
        Me.cmbTestObject = New System.Windows.Forms.ComboBox()
        CType(Me.dgvTestData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTestData
        '
        Me.dgvTestData.AllowDrop = True
        Me.dgvTestData.AllowUserToOrderColumns = True
        Me.dgvTestData.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvTestData.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTestData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTestData.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTestData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTestData.EnableHeadersVisualStyles = False
        Me.dgvTestData.GridColor = System.Drawing.Color.LightGray
        Me.dgvTestData.Location = New System.Drawing.Point(0, 0)
        Me.dgvTestData.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvTestData.Name = "dgvTestData"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FloralWhite
        Me.dgvTestData.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvTestData.Size = New System.Drawing.Size(395, 257)
        Me.dgvTestData.TabIndex = 25
        '
        'cmbTestObject
        '
        Me.cmbTestObject.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbTestObject.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTestObject.BackColor = System.Drawing.Color.FloralWhite
        Me.cmbTestObject.FormattingEnabled = True
        Me.cmbTestObject.Location = New System.Drawing.Point(117, 116)
        Me.cmbTestObject.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbTestObject.Name = "cmbTestObject"
        Me.cmbTestObject.Size = New System.Drawing.Size(160, 24)
        Me.cmbTestObject.TabIndex = 29
        Me.cmbTestObject.Visible = False
        '
        'ucTestData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.cmbTestObject)
        Me.Controls.Add(Me.dgvTestData)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucTestData"
        Me.Size = New System.Drawing.Size(395, 257)
        CType(Me.dgvTestData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvTestData As DataGridView
    Friend WithEvents cmbTestObject As ComboBox
End Class
