<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ALMUpload
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblItem = New System.Windows.Forms.Label()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblItem.Location = New System.Drawing.Point(12, 12)
        Me.lblItem.Size = New System.Drawing.Size(400, 17)
        Me.lblItem.Name = "lblItem"
        Me.lblServerUrl = New System.Windows.Forms.Label()
        Me.lblServerUrl.Location = New System.Drawing.Point(12, 43)
        Me.lblServerUrl.Size = New System.Drawing.Size(110, 17)
        Me.lblServerUrl.Text = "Server URL"
        Me.txtServerUrl = New System.Windows.Forms.TextBox()
        Me.txtServerUrl.Location = New System.Drawing.Point(130, 40)
        Me.txtServerUrl.Name = "txtServerUrl"
        Me.txtServerUrl.Size = New System.Drawing.Size(282, 20)
        Me.Controls.Add(Me.lblServerUrl)
        Me.Controls.Add(Me.txtServerUrl)
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblUser.Location = New System.Drawing.Point(12, 71)
        Me.lblUser.Size = New System.Drawing.Size(110, 17)
        Me.lblUser.Text = "User Name"
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtUser.Location = New System.Drawing.Point(130, 68)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(282, 20)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.txtUser)
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblPassword.Location = New System.Drawing.Point(12, 99)
        Me.lblPassword.Size = New System.Drawing.Size(110, 17)
        Me.lblPassword.Text = "Password"
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtPassword.Location = New System.Drawing.Point(130, 96)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(282, 20)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.lblDomain = New System.Windows.Forms.Label()
        Me.lblDomain.Location = New System.Drawing.Point(12, 127)
        Me.lblDomain.Size = New System.Drawing.Size(110, 17)
        Me.lblDomain.Text = "Domain"
        Me.txtDomain = New System.Windows.Forms.TextBox()
        Me.txtDomain.Location = New System.Drawing.Point(130, 124)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(282, 20)
        Me.Controls.Add(Me.lblDomain)
        Me.Controls.Add(Me.txtDomain)
        Me.lblProject = New System.Windows.Forms.Label()
        Me.lblProject.Location = New System.Drawing.Point(12, 155)
        Me.lblProject.Size = New System.Drawing.Size(110, 17)
        Me.lblProject.Text = "Project"
        Me.txtProject = New System.Windows.Forms.TextBox()
        Me.txtProject.Location = New System.Drawing.Point(130, 152)
        Me.txtProject.Name = "txtProject"
        Me.txtProject.Size = New System.Drawing.Size(282, 20)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.txtProject)
        Me.lblTestPlanPath = New System.Windows.Forms.Label()
        Me.lblTestPlanPath.Location = New System.Drawing.Point(12, 183)
        Me.lblTestPlanPath.Size = New System.Drawing.Size(110, 17)
        Me.lblTestPlanPath.Text = "Test Plan Path"
        Me.txtTestPlanPath = New System.Windows.Forms.TextBox()
        Me.txtTestPlanPath.Location = New System.Drawing.Point(130, 180)
        Me.txtTestPlanPath.Name = "txtTestPlanPath"
        Me.txtTestPlanPath.Size = New System.Drawing.Size(282, 20)
        Me.Controls.Add(Me.lblTestPlanPath)
        Me.Controls.Add(Me.txtTestPlanPath)
        Me.txtPassword.UseSystemPasswordChar = True
        Me.btnUpload.Location = New System.Drawing.Point(256, 214)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(75, 23)
        Me.btnUpload.Text = "Upload"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(337, 214)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.AcceptButton = Me.btnUpload
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(424, 249)
        Me.Controls.Add(Me.lblItem)
        Me.Controls.Add(Me.btnUpload)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ALMUpload"
        Me.Text = "ALM Sync"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblServerUrl As System.Windows.Forms.Label
    Friend WithEvents txtServerUrl As System.Windows.Forms.TextBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblDomain As System.Windows.Forms.Label
    Friend WithEvents txtDomain As System.Windows.Forms.TextBox
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents txtProject As System.Windows.Forms.TextBox
    Friend WithEvents lblTestPlanPath As System.Windows.Forms.Label
    Friend WithEvents txtTestPlanPath As System.Windows.Forms.TextBox
End Class
