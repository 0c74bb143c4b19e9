<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExternalProjectComponent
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
        Me.tvWExternalProject = New System.Windows.Forms.TreeView()
        Me.btnSelectComponent = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tvWExternalProject
        '
        Me.tvWExternalProject.Location = New System.Drawing.Point(0, 3)
        Me.tvWExternalProject.Name = "tvWExternalProject"
        Me.tvWExternalProject.Size = New System.Drawing.Size(304, 346)
        Me.tvWExternalProject.TabIndex = 0
        '
        'btnSelectComponent
        '
        Me.btnSelectComponent.Location = New System.Drawing.Point(102, 355)
        Me.btnSelectComponent.Name = "btnSelectComponent"
        Me.btnSelectComponent.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectComponent.TabIndex = 1
        Me.btnSelectComponent.Text = "Select Component"
        Me.btnSelectComponent.UseVisualStyleBackColor = True
        '
        'ExternalProjectComponent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSelectComponent)
        Me.Controls.Add(Me.tvWExternalProject)
        Me.Name = "ExternalProjectComponent"
        Me.Size = New System.Drawing.Size(310, 398)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvWExternalProject As System.Windows.Forms.TreeView
    Friend WithEvents btnSelectComponent As System.Windows.Forms.Button

End Class
