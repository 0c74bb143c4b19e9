<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebObjProp
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstObjects = New System.Windows.Forms.ListBox()
        Me.dgvAttributes = New System.Windows.Forms.DataGridView()
        Me.btnAddObject = New System.Windows.Forms.Button()
        Me.btnRemoveObject = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lstObjects.Location = New System.Drawing.Point(12, 12)
        Me.lstObjects.Name = "lstObjects"
        Me.lstObjects.Size = New System.Drawing.Size(220, 330)
        Me.dgvAttributes.Location = New System.Drawing.Point(244, 12)
        Me.dgvAttributes.Name = "dgvAttributes"
        Me.dgvAttributes.Size = New System.Drawing.Size(440, 330)
        Me.dgvAttributes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.btnAddObject.Location = New System.Drawing.Point(12, 352)
        Me.btnAddObject.Name = "btnAddObject"
        Me.btnAddObject.Size = New System.Drawing.Size(105, 23)
        Me.btnAddObject.Text = "Add Object"
        Me.btnRemoveObject.Location = New System.Drawing.Point(127, 352)
        Me.btnRemoveObject.Name = "btnRemoveObject"
        Me.btnRemoveObject.Size = New System.Drawing.Size(105, 23)
        Me.btnRemoveObject.Text = "Remove Object"
        Me.btnOK.Location = New System.Drawing.Point(528, 352)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(609, 352)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(696, 387)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstObjects, Me.dgvAttributes, Me.btnAddObject, Me.btnRemoveObject, Me.btnOK, Me.btnCancel})
        Me.Name = "WebObjProp"
        Me.Text = "Object Properties"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lstObjects As System.Windows.Forms.ListBox
    Friend WithEvents dgvAttributes As System.Windows.Forms.DataGridView
    Friend WithEvents btnAddObject As System.Windows.Forms.Button
    Friend WithEvents btnRemoveObject As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
