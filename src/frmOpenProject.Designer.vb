<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenProject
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOpenProject = New System.Windows.Forms.Button()
        Me.txtDatabaseServer = New System.Windows.Forms.TextBox()
        Me.lblDatabaseServer = New System.Windows.Forms.Label()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.cmbProjects = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(462, 121)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(140, 28)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOpenProject
        '
        Me.btnOpenProject.Location = New System.Drawing.Point(171, 121)
        Me.btnOpenProject.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOpenProject.Name = "btnOpenProject"
        Me.btnOpenProject.Size = New System.Drawing.Size(144, 28)
        Me.btnOpenProject.TabIndex = 18
        Me.btnOpenProject.Text = "Open"
        Me.btnOpenProject.UseVisualStyleBackColor = True
        '
        'txtDatabaseServer
        '
        Me.txtDatabaseServer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtDatabaseServer.Location = New System.Drawing.Point(171, 26)
        Me.txtDatabaseServer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDatabaseServer.Name = "txtDatabaseServer"
        Me.txtDatabaseServer.Size = New System.Drawing.Size(431, 22)
        Me.txtDatabaseServer.TabIndex = 21
        Me.txtDatabaseServer.Text = "dbserver.example\SQLEXPRESS"
        '
        'lblDatabaseServer
        '
        Me.lblDatabaseServer.AutoSize = True
        Me.lblDatabaseServer.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabaseServer.Location = New System.Drawing.Point(16, 30)
        Me.lblDatabaseServer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDatabaseServer.Name = "lblDatabaseServer"
        Me.lblDatabaseServer.Size = New System.Drawing.Size(141, 19)
        Me.lblDatabaseServer.TabIndex = 17
        Me.lblDatabaseServer.Text = "Database Server:"
        '
        'lblProjectName
        '
        Me.lblProjectName.AutoSize = True
        Me.lblProjectName.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectName.Location = New System.Drawing.Point(16, 78)
        Me.lblProjectName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.Size = New System.Drawing.Size(122, 19)
        Me.lblProjectName.TabIndex = 27
        Me.lblProjectName.Text = "Project Name :"
        '
        'cmbProjects
        '
        Me.cmbProjects.BackColor = System.Drawing.Color.White
        Me.cmbProjects.ForeColor = System.Drawing.Color.Black
        Me.cmbProjects.FormattingEnabled = True
        Me.cmbProjects.Location = New System.Drawing.Point(171, 68)
        Me.cmbProjects.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbProjects.Name = "cmbProjects"
        Me.cmbProjects.Size = New System.Drawing.Size(431, 24)
        Me.cmbProjects.TabIndex = 28
        '
        'frmOpenProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 154)
        Me.Controls.Add(Me.cmbProjects)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOpenProject)
        Me.Controls.Add(Me.txtDatabaseServer)
        Me.Controls.Add(Me.lblDatabaseServer)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmOpenProject"
        Me.Text = "OpenProject"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOpenProject As Button
    Friend WithEvents txtDatabaseServer As TextBox
    Friend WithEvents lblDatabaseServer As Label
    Friend WithEvents lblProjectName As Label
    Friend WithEvents cmbProjects As ComboBox
End Class
