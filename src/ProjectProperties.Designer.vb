<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectProperties
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAutomationTool = New System.Windows.Forms.Label()
        Me.cmbAutomationTool = New System.Windows.Forms.ComboBox()
        Me.lblALMProjectName = New System.Windows.Forms.Label()
        Me.txtALMProjectName = New System.Windows.Forms.TextBox()
        Me.lblALMTestPlanPath = New System.Windows.Forms.Label()
        Me.txtALMTestPlanPath = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblAutomationTool.Location = New System.Drawing.Point(12, 15)
        Me.lblAutomationTool.Size = New System.Drawing.Size(130, 17)
        Me.lblAutomationTool.Text = "Automation Tool"
        Me.cmbAutomationTool.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutomationTool.Location = New System.Drawing.Point(150, 12)
        Me.cmbAutomationTool.Name = "cmbAutomationTool"
        Me.cmbAutomationTool.Size = New System.Drawing.Size(280, 21)
        Me.lblALMProjectName.Location = New System.Drawing.Point(12, 45)
        Me.lblALMProjectName.Size = New System.Drawing.Size(130, 17)
        Me.lblALMProjectName.Text = "ALM Project Name"
        Me.txtALMProjectName.Location = New System.Drawing.Point(150, 42)
        Me.txtALMProjectName.Name = "txtALMProjectName"
        Me.txtALMProjectName.Size = New System.Drawing.Size(280, 20)
        Me.lblALMTestPlanPath.Location = New System.Drawing.Point(12, 75)
        Me.lblALMTestPlanPath.Size = New System.Drawing.Size(130, 17)
        Me.lblALMTestPlanPath.Text = "ALM Test Plan Path"
        Me.txtALMTestPlanPath.Location = New System.Drawing.Point(150, 72)
        Me.txtALMTestPlanPath.Name = "txtALMTestPlanPath"
        Me.txtALMTestPlanPath.Size = New System.Drawing.Size(280, 20)
        Me.btnSave.Location = New System.Drawing.Point(274, 108)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.Text = "Save"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(355, 108)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.AcceptButton = Me.btnSave
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(442, 143)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblAutomationTool, Me.cmbAutomationTool, Me.lblALMProjectName, Me.txtALMProjectName, Me.lblALMTestPlanPath, Me.txtALMTestPlanPath, Me.btnSave, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProjectProperties"
        Me.Text = "Project Properties"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblAutomationTool As System.Windows.Forms.Label
    Friend WithEvents cmbAutomationTool As System.Windows.Forms.ComboBox
    Friend WithEvents lblALMProjectName As System.Windows.Forms.Label
    Friend WithEvents txtALMProjectName As System.Windows.Forms.TextBox
    Friend WithEvents lblALMTestPlanPath As System.Windows.Forms.Label
    Friend WithEvents txtALMTestPlanPath As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
