<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewObjectRepository
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewObjectRepository))
        Me.lblTestingTool = New System.Windows.Forms.Label()
        Me.btnObjectMap = New System.Windows.Forms.Button()
        Me.txtObjectMap = New System.Windows.Forms.TextBox()
        Me.lblObjectMap = New System.Windows.Forms.Label()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtTestingTool = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblTestingTool
        '
        Me.lblTestingTool.AutoSize = True
        Me.lblTestingTool.Location = New System.Drawing.Point(6, 54)
        Me.lblTestingTool.Name = "lblTestingTool"
        Me.lblTestingTool.Size = New System.Drawing.Size(63, 13)
        Me.lblTestingTool.TabIndex = 19
        Me.lblTestingTool.Text = "TestingTool"
        '
        'btnObjectMap
        '
        Me.btnObjectMap.Location = New System.Drawing.Point(407, 13)
        Me.btnObjectMap.Name = "btnObjectMap"
        Me.btnObjectMap.Size = New System.Drawing.Size(57, 23)
        Me.btnObjectMap.TabIndex = 18
        Me.btnObjectMap.Text = "Browse..."
        Me.btnObjectMap.UseVisualStyleBackColor = True
        '
        'txtObjectMap
        '
        Me.txtObjectMap.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtObjectMap.Location = New System.Drawing.Point(96, 15)
        Me.txtObjectMap.Name = "txtObjectMap"
        Me.txtObjectMap.Size = New System.Drawing.Size(295, 20)
        Me.txtObjectMap.TabIndex = 17
        '
        'lblObjectMap
        '
        Me.lblObjectMap.AutoSize = True
        Me.lblObjectMap.Location = New System.Drawing.Point(5, 18)
        Me.lblObjectMap.Name = "lblObjectMap"
        Me.lblObjectMap.Size = New System.Drawing.Size(65, 13)
        Me.lblObjectMap.TabIndex = 16
        Me.lblObjectMap.Text = "Object Map:"
        '
        'btnCreate
        '
        Me.btnCreate.Location = New System.Drawing.Point(96, 84)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(75, 23)
        Me.btnCreate.TabIndex = 21
        Me.btnCreate.Text = "Create"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(209, 84)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtTestingTool
        '
        Me.txtTestingTool.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtTestingTool.Enabled = False
        Me.txtTestingTool.Location = New System.Drawing.Point(96, 51)
        Me.txtTestingTool.Name = "txtTestingTool"
        Me.txtTestingTool.Size = New System.Drawing.Size(211, 20)
        Me.txtTestingTool.TabIndex = 23
        '
        'NewObjectRepository
        '
        Me.AcceptButton = Me.btnCreate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(479, 126)
        Me.Controls.Add(Me.txtTestingTool)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.lblTestingTool)
        Me.Controls.Add(Me.btnObjectMap)
        Me.Controls.Add(Me.txtObjectMap)
        Me.Controls.Add(Me.lblObjectMap)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewObjectRepository"
        Me.Text = "NewObjectRepository"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTestingTool As Label
    Friend WithEvents btnObjectMap As Button
    Friend WithEvents txtObjectMap As TextBox
    Friend WithEvents lblObjectMap As Label
    Friend WithEvents btnCreate As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents txtTestingTool As TextBox
End Class
