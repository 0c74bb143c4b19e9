<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRenameObject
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtObjectName = New System.Windows.Forms.TextBox()
        Me.btnRenameObject = New System.Windows.Forms.Button()
        Me.btnCancelReName = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Object Name"
        '
        'txtObjectName
        '
        Me.txtObjectName.Location = New System.Drawing.Point(134, 28)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Size = New System.Drawing.Size(351, 22)
        Me.txtObjectName.TabIndex = 1
        '
        'btnRenameObject
        '
        Me.btnRenameObject.Location = New System.Drawing.Point(200, 82)
        Me.btnRenameObject.Name = "btnRenameObject"
        Me.btnRenameObject.Size = New System.Drawing.Size(75, 23)
        Me.btnRenameObject.TabIndex = 2
        Me.btnRenameObject.Text = "ReName"
        Me.btnRenameObject.UseVisualStyleBackColor = True
        '
        'btnCancelReName
        '
        Me.btnCancelReName.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelReName.Location = New System.Drawing.Point(325, 83)
        Me.btnCancelReName.Name = "btnCancelReName"
        Me.btnCancelReName.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelReName.TabIndex = 3
        Me.btnCancelReName.Text = "Cancel"
        Me.btnCancelReName.UseVisualStyleBackColor = True
        '
        'dlgRenameObject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelReName
        Me.ClientSize = New System.Drawing.Size(583, 118)
        Me.Controls.Add(Me.btnCancelReName)
        Me.Controls.Add(Me.btnRenameObject)
        Me.Controls.Add(Me.txtObjectName)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgRenameObject"
        Me.Text = "ReName Object"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtObjectName As TextBox
    Friend WithEvents btnRenameObject As Button
    Friend WithEvents btnCancelReName As Button
End Class
