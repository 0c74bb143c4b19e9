<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExternalProjectComponentFrm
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
        Me.tvWExternalProject = New System.Windows.Forms.TreeView()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tvWExternalProject
        '
        Me.tvWExternalProject.Location = New System.Drawing.Point(2, 1)
        Me.tvWExternalProject.Name = "tvWExternalProject"
        Me.tvWExternalProject.Size = New System.Drawing.Size(343, 357)
        Me.tvWExternalProject.TabIndex = 0
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(118, 377)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'ExternalProjectComponentFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 420)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.tvWExternalProject)
        Me.Name = "ExternalProjectComponentFrm"
        Me.Text = "ExternalProjectComponentFrm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvWExternalProject As System.Windows.Forms.TreeView
    Friend WithEvents btnSelect As System.Windows.Forms.Button
End Class
