<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinPropertyObject
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvObjects = New System.Windows.Forms.DataGridView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.dgvObjects.Location = New System.Drawing.Point(12, 12)
        Me.dgvObjects.Name = "dgvObjects"
        Me.dgvObjects.Size = New System.Drawing.Size(560, 300)
        Me.dgvObjects.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvObjects.Columns.Add("ObjectName", "Object Name")
        Me.dgvObjects.Columns.Add("ObjectProperty", "Property")
        Me.dgvObjects.Columns.Add("ObjectPropertyValue", "Value")
        Me.btnOK.Location = New System.Drawing.Point(416, 322)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(497, 322)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(584, 357)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgvObjects, Me.btnOK, Me.btnCancel})
        Me.Name = "WinPropertyObject"
        Me.Text = "Windows Object Properties"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dgvObjects As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
