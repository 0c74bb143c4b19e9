<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucObjectSpy
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnOpenApplication = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btnPageProperties = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cObjectName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cObjectProperty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cObjectPropertyValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadIntoObjectPage = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOpenApplication
        '
        Me.btnOpenApplication.Location = New System.Drawing.Point(623, 19)
        Me.btnOpenApplication.Name = "btnOpenApplication"
        Me.btnOpenApplication.Size = New System.Drawing.Size(97, 23)
        Me.btnOpenApplication.TabIndex = 0
        Me.btnOpenApplication.Text = "Open Application"
        Me.btnOpenApplication.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(46, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(438, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "URL"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"IE", "Firefox", "Chrome"})
        Me.ComboBox1.Location = New System.Drawing.Point(490, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 3
        '
        'btnPageProperties
        '
        Me.btnPageProperties.Location = New System.Drawing.Point(727, 18)
        Me.btnPageProperties.Name = "btnPageProperties"
        Me.btnPageProperties.Size = New System.Drawing.Size(135, 23)
        Me.btnPageProperties.TabIndex = 4
        Me.btnPageProperties.Text = "Get Page Properties"
        Me.btnPageProperties.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cObjectName, Me.cObjectProperty, Me.cObjectPropertyValue})
        Me.DataGridView1.Location = New System.Drawing.Point(14, 83)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(838, 256)
        Me.DataGridView1.TabIndex = 5
        '
        'cObjectName
        '
        Me.cObjectName.HeaderText = "ObjectName"
        Me.cObjectName.Name = "cObjectName"
        '
        'cObjectProperty
        '
        Me.cObjectProperty.HeaderText = "ObjectProperty"
        Me.cObjectProperty.Name = "cObjectProperty"
        '
        'cObjectPropertyValue
        '
        Me.cObjectPropertyValue.HeaderText = "ObjectPropertyValue"
        Me.cObjectPropertyValue.Name = "cObjectPropertyValue"
        '
        'LoadIntoObjectPage
        '
        Me.LoadIntoObjectPage.Location = New System.Drawing.Point(651, 361)
        Me.LoadIntoObjectPage.Name = "LoadIntoObjectPage"
        Me.LoadIntoObjectPage.Size = New System.Drawing.Size(151, 23)
        Me.LoadIntoObjectPage.TabIndex = 6
        Me.LoadIntoObjectPage.Text = "LoadIntoObjectPage"
        Me.LoadIntoObjectPage.UseVisualStyleBackColor = True
        '
        'ucObjectSpy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LoadIntoObjectPage)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnPageProperties)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnOpenApplication)
        Me.Name = "ucObjectSpy"
        Me.Size = New System.Drawing.Size(865, 396)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnOpenApplication As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents btnPageProperties As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents cObjectName As DataGridViewTextBoxColumn
    Friend WithEvents cObjectProperty As DataGridViewTextBoxColumn
    Friend WithEvents cObjectPropertyValue As DataGridViewTextBoxColumn
    Friend WithEvents LoadIntoObjectPage As Button
End Class
