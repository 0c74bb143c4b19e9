<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddColumns
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.listColumns = New System.Windows.Forms.ListBox()
        Me.lblColumnName = New System.Windows.Forms.Label()
        Me.txtColumnName = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.listColumns.Location = New System.Drawing.Point(13, 13)
        Me.listColumns.Name = "listColumns"
        Me.listColumns.Size = New System.Drawing.Size(267, 147)
        Me.lblColumnName.AutoSize = True
        Me.lblColumnName.Location = New System.Drawing.Point(13, 182)
        Me.lblColumnName.Name = "lblColumnName"
        Me.lblColumnName.Text = "Enter Column Name"
        Me.txtColumnName.Location = New System.Drawing.Point(120, 179)
        Me.txtColumnName.Name = "txtColumnName"
        Me.txtColumnName.Size = New System.Drawing.Size(160, 20)
        Me.btnAdd.Location = New System.Drawing.Point(16, 221)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.Text = "Add"
        Me.btnRemove.Location = New System.Drawing.Point(97, 221)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.Text = "Remove"
        Me.btnOK.Location = New System.Drawing.Point(120, 278)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(202, 278)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.AcceptButton = Me.btnAdd
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(292, 313)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtColumnName, Me.btnAdd, Me.btnRemove, Me.btnOK, Me.listColumns, Me.btnCancel, Me.lblColumnName})
        Me.Name = "AddColumns"
        Me.Text = "Add Columns"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents listColumns As System.Windows.Forms.ListBox
    Friend WithEvents lblColumnName As System.Windows.Forms.Label
    Friend WithEvents txtColumnName As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
