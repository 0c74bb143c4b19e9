<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewFolder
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
        Me.txtNewFolderPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnNewFolderOk = New System.Windows.Forms.Button()
        Me.btnNewFolderCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtNewFolderPath
        '
        Me.txtNewFolderPath.Location = New System.Drawing.Point(173, 27)
        Me.txtNewFolderPath.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNewFolderPath.Name = "txtNewFolderPath"
        Me.txtNewFolderPath.Size = New System.Drawing.Size(415, 22)
        Me.txtNewFolderPath.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 36)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Folder Name"
        '
        'btnNewFolderOk
        '
        Me.btnNewFolderOk.Location = New System.Drawing.Point(232, 81)
        Me.btnNewFolderOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnNewFolderOk.Name = "btnNewFolderOk"
        Me.btnNewFolderOk.Size = New System.Drawing.Size(100, 28)
        Me.btnNewFolderOk.TabIndex = 2
        Me.btnNewFolderOk.Text = "Create"
        Me.btnNewFolderOk.UseVisualStyleBackColor = True
        '
        'btnNewFolderCancel
        '
        Me.btnNewFolderCancel.Location = New System.Drawing.Point(421, 81)
        Me.btnNewFolderCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnNewFolderCancel.Name = "btnNewFolderCancel"
        Me.btnNewFolderCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnNewFolderCancel.TabIndex = 3
        Me.btnNewFolderCancel.Text = "Cancel"
        Me.btnNewFolderCancel.UseVisualStyleBackColor = True
        '
        'NewFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 124)
        Me.Controls.Add(Me.btnNewFolderCancel)
        Me.Controls.Add(Me.btnNewFolderOk)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNewFolderPath)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "NewFolder"
        Me.Text = "New Folder"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNewFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNewFolderOk As System.Windows.Forms.Button
    Friend WithEvents btnNewFolderCancel As System.Windows.Forms.Button
End Class
