<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GenerateScriptFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GenerateScriptFrm))
        Me.cmbTableName = New System.Windows.Forms.ComboBox()
        Me.lblTableName = New System.Windows.Forms.Label()
        Me.txtQCUrl = New System.Windows.Forms.TextBox()
        Me.lblQCUrl = New System.Windows.Forms.Label()
        Me.txtQCFolderPath = New System.Windows.Forms.TextBox()
        Me.lblQCFolderPath = New System.Windows.Forms.Label()
        Me.txtQCUsername = New System.Windows.Forms.TextBox()
        Me.lblQCUsername = New System.Windows.Forms.Label()
        Me.txtQCPassword = New System.Windows.Forms.TextBox()
        Me.lblQCPassword = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnGenerateScript = New System.Windows.Forms.Button()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.ScriptTabControl = New System.Windows.Forms.TabControl()
        Me.tbExecutable = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbTableType = New System.Windows.Forms.ComboBox()
        Me.lblTableType = New System.Windows.Forms.Label()
        Me.tbQCSettings = New System.Windows.Forms.TabPage()
        Me.txtProject = New System.Windows.Forms.TextBox()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.txtDomain = New System.Windows.Forms.TextBox()
        Me.lblDomain = New System.Windows.Forms.Label()
        Me.ScriptTabControl.SuspendLayout()
        Me.tbExecutable.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbQCSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTableName
        '
        Me.cmbTableName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTableName.FormattingEnabled = True
        Me.cmbTableName.Location = New System.Drawing.Point(129, 58)
        Me.cmbTableName.Name = "cmbTableName"
        Me.cmbTableName.Size = New System.Drawing.Size(330, 21)
        Me.cmbTableName.TabIndex = 24
        '
        'lblTableName
        '
        Me.lblTableName.AutoSize = True
        Me.lblTableName.Location = New System.Drawing.Point(16, 61)
        Me.lblTableName.Name = "lblTableName"
        Me.lblTableName.Size = New System.Drawing.Size(98, 13)
        Me.lblTableName.TabIndex = 23
        Me.lblTableName.Text = "Select Table Name"
        '
        'txtQCUrl
        '
        Me.txtQCUrl.Location = New System.Drawing.Point(164, 15)
        Me.txtQCUrl.Name = "txtQCUrl"
        Me.txtQCUrl.Size = New System.Drawing.Size(304, 20)
        Me.txtQCUrl.TabIndex = 26
        '
        'lblQCUrl
        '
        Me.lblQCUrl.AutoSize = True
        Me.lblQCUrl.Location = New System.Drawing.Point(3, 15)
        Me.lblQCUrl.Name = "lblQCUrl"
        Me.lblQCUrl.Size = New System.Drawing.Size(98, 13)
        Me.lblQCUrl.TabIndex = 25
        Me.lblQCUrl.Text = "Quality Center URL"
        '
        'txtQCFolderPath
        '
        Me.txtQCFolderPath.Location = New System.Drawing.Point(164, 50)
        Me.txtQCFolderPath.Name = "txtQCFolderPath"
        Me.txtQCFolderPath.Size = New System.Drawing.Size(304, 20)
        Me.txtQCFolderPath.TabIndex = 28
        '
        'lblQCFolderPath
        '
        Me.lblQCFolderPath.AutoSize = True
        Me.lblQCFolderPath.Location = New System.Drawing.Point(3, 50)
        Me.lblQCFolderPath.Name = "lblQCFolderPath"
        Me.lblQCFolderPath.Size = New System.Drawing.Size(130, 13)
        Me.lblQCFolderPath.TabIndex = 27
        Me.lblQCFolderPath.Text = "Quality Center Folder Path"
        '
        'txtQCUsername
        '
        Me.txtQCUsername.Location = New System.Drawing.Point(164, 87)
        Me.txtQCUsername.Name = "txtQCUsername"
        Me.txtQCUsername.Size = New System.Drawing.Size(304, 20)
        Me.txtQCUsername.TabIndex = 30
        '
        'lblQCUsername
        '
        Me.lblQCUsername.AutoSize = True
        Me.lblQCUsername.Location = New System.Drawing.Point(3, 87)
        Me.lblQCUsername.Name = "lblQCUsername"
        Me.lblQCUsername.Size = New System.Drawing.Size(127, 13)
        Me.lblQCUsername.TabIndex = 29
        Me.lblQCUsername.Text = "Quality Center User name"
        '
        'txtQCPassword
        '
        Me.txtQCPassword.Location = New System.Drawing.Point(164, 122)
        Me.txtQCPassword.Name = "txtQCPassword"
        Me.txtQCPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtQCPassword.Size = New System.Drawing.Size(304, 20)
        Me.txtQCPassword.TabIndex = 32
        '
        'lblQCPassword
        '
        Me.lblQCPassword.AutoSize = True
        Me.lblQCPassword.Location = New System.Drawing.Point(3, 122)
        Me.lblQCPassword.Name = "lblQCPassword"
        Me.lblQCPassword.Size = New System.Drawing.Size(122, 13)
        Me.lblQCPassword.TabIndex = 31
        Me.lblQCPassword.Text = "Quality Center Password"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(382, 284)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(105, 23)
        Me.btnCancel.TabIndex = 34
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnGenerateScript
        '
        Me.btnGenerateScript.Location = New System.Drawing.Point(258, 284)
        Me.btnGenerateScript.Name = "btnGenerateScript"
        Me.btnGenerateScript.Size = New System.Drawing.Size(108, 23)
        Me.btnGenerateScript.TabIndex = 33
        Me.btnGenerateScript.Text = "Generate Script"
        Me.btnGenerateScript.UseVisualStyleBackColor = True
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(16, 34)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(61, 13)
        Me.lblUsername.TabIndex = 35
        Me.lblUsername.Text = "Username :"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(242, 34)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(59, 13)
        Me.lblPassword.TabIndex = 37
        Me.lblPassword.Text = "Password :"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(83, 31)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.ReadOnly = True
        Me.txtUsername.Size = New System.Drawing.Size(152, 20)
        Me.txtUsername.TabIndex = 36
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(307, 31)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(152, 20)
        Me.txtPassword.TabIndex = 38
        '
        'ScriptTabControl
        '
        Me.ScriptTabControl.Controls.Add(Me.tbExecutable)
        Me.ScriptTabControl.Controls.Add(Me.tbQCSettings)
        Me.ScriptTabControl.Location = New System.Drawing.Point(15, 13)
        Me.ScriptTabControl.Name = "ScriptTabControl"
        Me.ScriptTabControl.SelectedIndex = 0
        Me.ScriptTabControl.Size = New System.Drawing.Size(495, 261)
        Me.ScriptTabControl.TabIndex = 40
        '
        'tbExecutable
        '
        Me.tbExecutable.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tbExecutable.Controls.Add(Me.GroupBox2)
        Me.tbExecutable.Controls.Add(Me.GroupBox1)
        Me.tbExecutable.Location = New System.Drawing.Point(4, 22)
        Me.tbExecutable.Name = "tbExecutable"
        Me.tbExecutable.Padding = New System.Windows.Forms.Padding(3)
        Me.tbExecutable.Size = New System.Drawing.Size(487, 235)
        Me.tbExecutable.TabIndex = 0
        Me.tbExecutable.Text = "Executable"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtUsername)
        Me.GroupBox2.Controls.Add(Me.txtPassword)
        Me.GroupBox2.Controls.Add(Me.lblPassword)
        Me.GroupBox2.Controls.Add(Me.lblUsername)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 134)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(465, 78)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Authentication"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Controls.Add(Me.cmbTableType)
        Me.GroupBox1.Controls.Add(Me.lblTableType)
        Me.GroupBox1.Controls.Add(Me.lblTableName)
        Me.GroupBox1.Controls.Add(Me.cmbTableName)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(465, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Executable Files"
        '
        'cmbTableType
        '
        Me.cmbTableType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTableType.FormattingEnabled = True
        Me.cmbTableType.Items.AddRange(New Object() {"Batch Scripts", "Test Script Components", "Test Scripts"})
        Me.cmbTableType.Location = New System.Drawing.Point(129, 26)
        Me.cmbTableType.Name = "cmbTableType"
        Me.cmbTableType.Size = New System.Drawing.Size(330, 21)
        Me.cmbTableType.TabIndex = 25
        '
        'lblTableType
        '
        Me.lblTableType.AutoSize = True
        Me.lblTableType.Location = New System.Drawing.Point(16, 29)
        Me.lblTableType.Name = "lblTableType"
        Me.lblTableType.Size = New System.Drawing.Size(94, 13)
        Me.lblTableType.TabIndex = 0
        Me.lblTableType.Text = "Select Table Type"
        '
        'tbQCSettings
        '
        Me.tbQCSettings.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tbQCSettings.Controls.Add(Me.txtProject)
        Me.tbQCSettings.Controls.Add(Me.lblProject)
        Me.tbQCSettings.Controls.Add(Me.txtDomain)
        Me.tbQCSettings.Controls.Add(Me.lblDomain)
        Me.tbQCSettings.Controls.Add(Me.lblQCUrl)
        Me.tbQCSettings.Controls.Add(Me.txtQCUrl)
        Me.tbQCSettings.Controls.Add(Me.lblQCFolderPath)
        Me.tbQCSettings.Controls.Add(Me.txtQCFolderPath)
        Me.tbQCSettings.Controls.Add(Me.txtQCPassword)
        Me.tbQCSettings.Controls.Add(Me.lblQCUsername)
        Me.tbQCSettings.Controls.Add(Me.lblQCPassword)
        Me.tbQCSettings.Controls.Add(Me.txtQCUsername)
        Me.tbQCSettings.Location = New System.Drawing.Point(4, 22)
        Me.tbQCSettings.Name = "tbQCSettings"
        Me.tbQCSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbQCSettings.Size = New System.Drawing.Size(487, 235)
        Me.tbQCSettings.TabIndex = 1
        Me.tbQCSettings.Text = "QC Settings"
        '
        'txtProject
        '
        Me.txtProject.Location = New System.Drawing.Point(164, 197)
        Me.txtProject.Name = "txtProject"
        Me.txtProject.Size = New System.Drawing.Size(304, 20)
        Me.txtProject.TabIndex = 36
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.Location = New System.Drawing.Point(10, 204)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(40, 13)
        Me.lblProject.TabIndex = 35
        Me.lblProject.Text = "Project"
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(164, 160)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(304, 20)
        Me.txtDomain.TabIndex = 34
        '
        'lblDomain
        '
        Me.lblDomain.AutoSize = True
        Me.lblDomain.Location = New System.Drawing.Point(7, 160)
        Me.lblDomain.Name = "lblDomain"
        Me.lblDomain.Size = New System.Drawing.Size(43, 13)
        Me.lblDomain.TabIndex = 33
        Me.lblDomain.Text = "Domain"
        '
        'GenerateScriptFrm
        '
        Me.AcceptButton = Me.btnGenerateScript
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ClientSize = New System.Drawing.Size(522, 319)
        Me.Controls.Add(Me.ScriptTabControl)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnGenerateScript)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GenerateScriptFrm"
        Me.ShowInTaskbar = False
        Me.Text = "Generate Script"
        Me.ScriptTabControl.ResumeLayout(False)
        Me.tbExecutable.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbQCSettings.ResumeLayout(False)
        Me.tbQCSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbTableName As System.Windows.Forms.ComboBox
    Friend WithEvents lblTableName As System.Windows.Forms.Label
    Friend WithEvents txtQCUrl As System.Windows.Forms.TextBox
    Friend WithEvents lblQCUrl As System.Windows.Forms.Label
    Friend WithEvents txtQCFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents lblQCFolderPath As System.Windows.Forms.Label
    Friend WithEvents txtQCUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblQCUsername As System.Windows.Forms.Label
    Friend WithEvents txtQCPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblQCPassword As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnGenerateScript As System.Windows.Forms.Button
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents ScriptTabControl As System.Windows.Forms.TabControl
    Friend WithEvents tbExecutable As System.Windows.Forms.TabPage
    Friend WithEvents tbQCSettings As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTableType As System.Windows.Forms.Label
    Friend WithEvents cmbTableType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtProject As System.Windows.Forms.TextBox
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents txtDomain As System.Windows.Forms.TextBox
    Friend WithEvents lblDomain As System.Windows.Forms.Label
End Class
