<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RunOptionFrm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblItemType = New System.Windows.Forms.Label()
        Me.lblItemType.Location = New System.Drawing.Point(12, 15)
        Me.lblItemType.Size = New System.Drawing.Size(90, 17)
        Me.lblItemType.Text = "Run"
        Me.cmbItemType = New System.Windows.Forms.ComboBox()
        Me.cmbItemType.Location = New System.Drawing.Point(110, 12)
        Me.cmbItemType.Name = "cmbItemType"
        Me.cmbItemType.Size = New System.Drawing.Size(280, 21)
        Me.Controls.Add(Me.lblItemType)
        Me.Controls.Add(Me.cmbItemType)
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.lblItemName.Location = New System.Drawing.Point(12, 45)
        Me.lblItemName.Size = New System.Drawing.Size(90, 17)
        Me.lblItemName.Text = "Name"
        Me.cmbItemName = New System.Windows.Forms.ComboBox()
        Me.cmbItemName.Location = New System.Drawing.Point(110, 42)
        Me.cmbItemName.Name = "cmbItemName"
        Me.cmbItemName.Size = New System.Drawing.Size(280, 21)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.cmbItemName)
        Me.lblEnvironment = New System.Windows.Forms.Label()
        Me.lblEnvironment.Location = New System.Drawing.Point(12, 75)
        Me.lblEnvironment.Size = New System.Drawing.Size(90, 17)
        Me.lblEnvironment.Text = "Environment"
        Me.cmbEnvironment = New System.Windows.Forms.ComboBox()
        Me.cmbEnvironment.Location = New System.Drawing.Point(110, 72)
        Me.cmbEnvironment.Name = "cmbEnvironment"
        Me.cmbEnvironment.Size = New System.Drawing.Size(280, 21)
        Me.Controls.Add(Me.lblEnvironment)
        Me.Controls.Add(Me.cmbEnvironment)
        Me.cmbItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEnvironment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.btnRun.Location = New System.Drawing.Point(234, 108)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(75, 23)
        Me.btnRun.Text = "Run"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(315, 108)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.AcceptButton = Me.btnRun
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(402, 143)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RunOptionFrm"
        Me.Text = "Run"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblItemType As System.Windows.Forms.Label
    Friend WithEvents cmbItemType As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents cmbItemName As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnvironment As System.Windows.Forms.Label
    Friend WithEvents cmbEnvironment As System.Windows.Forms.ComboBox
End Class
