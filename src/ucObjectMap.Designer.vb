<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucObjectMap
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
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvObjectMapTable = New System.Windows.Forms.DataGridView()
        Me.ObjectName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjectProperties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjectPropValues = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjectPropertyXML = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjectImage = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.dgvObjectMapTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvObjectMapTable
        '
        Me.dgvObjectMapTable.BackgroundColor = System.Drawing.Color.Lavender
        Me.dgvObjectMapTable.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvObjectMapTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvObjectMapTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvObjectMapTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ObjectName, Me.ObjectProperties, Me.ObjectPropValues, Me.ObjectPropertyXML, Me.ObjectImage})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvObjectMapTable.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvObjectMapTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvObjectMapTable.EnableHeadersVisualStyles = False
        Me.dgvObjectMapTable.GridColor = System.Drawing.Color.SteelBlue
        Me.dgvObjectMapTable.Location = New System.Drawing.Point(0, 0)
        Me.dgvObjectMapTable.Name = "dgvObjectMapTable"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvObjectMapTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvObjectMapTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FloralWhite
        Me.dgvObjectMapTable.RowsDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvObjectMapTable.Size = New System.Drawing.Size(532, 209)
        Me.dgvObjectMapTable.TabIndex = 21
        '
        'ObjectName
        '
        Me.ObjectName.HeaderText = "ObjectName"
        Me.ObjectName.MinimumWidth = 150
        Me.ObjectName.Name = "ObjectName"
        Me.ObjectName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ObjectName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ObjectName.Width = 150
        '
        'ObjectProperties
        '
        Me.ObjectProperties.HeaderText = "Object Properties"
        Me.ObjectProperties.MinimumWidth = 120
        Me.ObjectProperties.Name = "ObjectProperties"
        Me.ObjectProperties.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ObjectProperties.Width = 120
        '
        'ObjectPropValues
        '
        Me.ObjectPropValues.HeaderText = "Object Prop Values"
        Me.ObjectPropValues.MinimumWidth = 200
        Me.ObjectPropValues.Name = "ObjectPropValues"
        Me.ObjectPropValues.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ObjectPropValues.Width = 200
        '
        'ObjectPropertyXML
        '
        Me.ObjectPropertyXML.HeaderText = "ObjectPropertyXML"
        Me.ObjectPropertyXML.Name = "ObjectPropertyXML"
        '
        'ObjectImage
        '
        Me.ObjectImage.HeaderText = "ObjectImage"
        Me.ObjectImage.Name = "ObjectImage"
        '
        'ucObjectMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.dgvObjectMapTable)
        Me.Name = "ucObjectMap"
        Me.Size = New System.Drawing.Size(532, 209)
        CType(Me.dgvObjectMapTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvObjectMapTable As DataGridView
    Friend WithEvents ObjectName As DataGridViewTextBoxColumn
    Friend WithEvents ObjectProperties As DataGridViewTextBoxColumn
    Friend WithEvents ObjectPropValues As DataGridViewTextBoxColumn
    Friend WithEvents ObjectPropertyXML As DataGridViewTextBoxColumn
    Friend WithEvents ObjectImage As DataGridViewImageColumn
End Class
