<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewTable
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewTable))
        Me.listMenu = New System.Windows.Forms.ListView()
        Me.imgTableTypes = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblTableName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTableName = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblColumns = New System.Windows.Forms.Label()
        Me.txtColumns = New System.Windows.Forms.TextBox()
        Me.btnCollection = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'listMenu
        '
        Me.listMenu.BackColor = System.Drawing.SystemColors.ControlLight
        Me.listMenu.Enabled = False
        Me.listMenu.HideSelection = False
        Me.listMenu.Location = New System.Drawing.Point(12, 31)
        Me.listMenu.MultiSelect = False
        Me.listMenu.Name = "listMenu"
        Me.listMenu.Size = New System.Drawing.Size(520, 97)
        Me.listMenu.SmallImageList = Me.imgTableTypes
        Me.listMenu.TabIndex = 0
        Me.listMenu.UseCompatibleStateImageBehavior = False
        '
        'imgTableTypes
        '
        Me.imgTableTypes.ImageStream = CType(resources.GetObject("imgTableTypes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTableTypes.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTableTypes.Images.SetKeyName(0, "Object Map.ico")
        Me.imgTableTypes.Images.SetKeyName(1, "Test Data.ico")
        Me.imgTableTypes.Images.SetKeyName(2, "Step Table.ico")
        Me.imgTableTypes.Images.SetKeyName(3, "Suite Table.ico")
        Me.imgTableTypes.Images.SetKeyName(4, "Cycle Driver.ico")
        '
        'lblSelect
        '
        Me.lblSelect.AutoSize = True
        Me.lblSelect.Location = New System.Drawing.Point(13, 12)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(56, 13)
        Me.lblSelect.TabIndex = 1
        Me.lblSelect.Text = "Templates"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(95, 140)
        Me.lblDescription.MaximumSize = New System.Drawing.Size(297, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(0, 13)
        Me.lblDescription.TabIndex = 2
        '
        'lblTableName
        '
        Me.lblTableName.AutoSize = True
        Me.lblTableName.Location = New System.Drawing.Point(12, 164)
        Me.lblTableName.Name = "lblTableName"
        Me.lblTableName.Size = New System.Drawing.Size(71, 13)
        Me.lblTableName.TabIndex = 4
        Me.lblTableName.Text = "Table Name :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Description : "
        '
        'txtTableName
        '
        Me.txtTableName.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtTableName.Location = New System.Drawing.Point(98, 161)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(434, 20)
        Me.txtTableName.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(355, 231)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(458, 231)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblColumns
        '
        Me.lblColumns.AutoSize = True
        Me.lblColumns.Location = New System.Drawing.Point(13, 191)
        Me.lblColumns.Name = "lblColumns"
        Me.lblColumns.Size = New System.Drawing.Size(47, 13)
        Me.lblColumns.TabIndex = 10
        Me.lblColumns.Text = "Columns"
        '
        'txtColumns
        '
        Me.txtColumns.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtColumns.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumns.Location = New System.Drawing.Point(98, 188)
        Me.txtColumns.Name = "txtColumns"
        Me.txtColumns.ReadOnly = True
        Me.txtColumns.Size = New System.Drawing.Size(388, 20)
        Me.txtColumns.TabIndex = 11
        '
        'btnCollection
        '
        Me.btnCollection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCollection.Location = New System.Drawing.Point(504, 191)
        Me.btnCollection.Name = "btnCollection"
        Me.btnCollection.Size = New System.Drawing.Size(29, 20)
        Me.btnCollection.TabIndex = 12
        Me.btnCollection.Text = "..."
        Me.btnCollection.UseVisualStyleBackColor = True
        '
        'NewTable
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(556, 263)
        Me.Controls.Add(Me.btnCollection)
        Me.Controls.Add(Me.txtColumns)
        Me.Controls.Add(Me.lblColumns)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtTableName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTableName)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.listMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewTable"
        Me.ShowInTaskbar = False
        Me.Text = "Spiral Test - New Table"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents listMenu As ListView
    Friend WithEvents imgTableTypes As ImageList
    Friend WithEvents lblSelect As Label
    Friend WithEvents lblDescription As Label
    Friend WithEvents lblTableName As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtTableName As TextBox
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents lblColumns As Label
    Friend WithEvents txtColumns As TextBox
    Friend WithEvents btnCollection As Button
End Class
