<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RunTimeVariables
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
        Me.dgvRunTimeVariables = New System.Windows.Forms.DataGridView()
        Me.varRunTimeVariableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.varRunTimeVariableValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvRunTimeVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvRunTimeVariables
        '
        Me.dgvRunTimeVariables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRunTimeVariables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.varRunTimeVariableName, Me.varRunTimeVariableValue})
        Me.dgvRunTimeVariables.Location = New System.Drawing.Point(0, 1)
        Me.dgvRunTimeVariables.Name = "dgvRunTimeVariables"
        Me.dgvRunTimeVariables.Size = New System.Drawing.Size(751, 307)
        Me.dgvRunTimeVariables.TabIndex = 0
        '
        'varRunTimeVariableName
        '
        Me.varRunTimeVariableName.HeaderText = "VariableName"
        Me.varRunTimeVariableName.Name = "varRunTimeVariableName"
        '
        'varRunTimeVariableValue
        '
        Me.varRunTimeVariableValue.HeaderText = "Variable Value"
        Me.varRunTimeVariableValue.Name = "varRunTimeVariableValue"
        '
        'RunTimeVariables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 308)
        Me.Controls.Add(Me.dgvRunTimeVariables)
        Me.Name = "RunTimeVariables"
        Me.Text = "Run Time Variables"
        CType(Me.dgvRunTimeVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvRunTimeVariables As DataGridView
    Friend WithEvents varRunTimeVariableName As DataGridViewTextBoxColumn
    Friend WithEvents varRunTimeVariableValue As DataGridViewTextBoxColumn
End Class
