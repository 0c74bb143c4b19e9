<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgObjectSpywindow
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.TextBox_URL = New System.Windows.Forms.TextBox()
        Me.CommandButton1 = New System.Windows.Forms.Button()
        Me.Back = New System.Windows.Forms.Button()
        Me.Forward = New System.Windows.Forms.Button()
        Me.TextBox_HTML = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tabObjectSpy = New System.Windows.Forms.TabControl()
        Me.dgbObjectDetails = New System.Windows.Forms.DataGridView()
        Me.btnGetPageProperties = New System.Windows.Forms.Button()
        Me.btnSaveObjectInfo = New System.Windows.Forms.Button()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XpathR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XpathA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrmID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrmName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.tabObjectSpy.SuspendLayout()
        CType(Me.dgbObjectDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.WebBrowser1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1275, 436)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.CausesValidation = False
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 16)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(1269, 417)
        Me.WebBrowser1.TabIndex = 0
        '
        'TextBox_URL
        '
        Me.TextBox_URL.Location = New System.Drawing.Point(16, 13)
        Me.TextBox_URL.Name = "TextBox_URL"
        Me.TextBox_URL.Size = New System.Drawing.Size(849, 20)
        Me.TextBox_URL.TabIndex = 1
        '
        'CommandButton1
        '
        Me.CommandButton1.Location = New System.Drawing.Point(873, 10)
        Me.CommandButton1.Name = "CommandButton1"
        Me.CommandButton1.Size = New System.Drawing.Size(49, 23)
        Me.CommandButton1.TabIndex = 2
        Me.CommandButton1.Text = "Load"
        Me.CommandButton1.UseVisualStyleBackColor = True
        '
        'Back
        '
        Me.Back.Location = New System.Drawing.Point(933, 10)
        Me.Back.Name = "Back"
        Me.Back.Size = New System.Drawing.Size(32, 23)
        Me.Back.TabIndex = 22
        Me.Back.Text = "<"
        Me.Back.UseVisualStyleBackColor = True
        '
        'Forward
        '
        Me.Forward.Location = New System.Drawing.Point(1021, 9)
        Me.Forward.Name = "Forward"
        Me.Forward.Size = New System.Drawing.Size(32, 23)
        Me.Forward.TabIndex = 23
        Me.Forward.Text = ">"
        Me.Forward.UseVisualStyleBackColor = True
        '
        'TextBox_HTML
        '
        Me.TextBox_HTML.Location = New System.Drawing.Point(84, 512)
        Me.TextBox_HTML.Name = "TextBox_HTML"
        Me.TextBox_HTML.Size = New System.Drawing.Size(1203, 20)
        Me.TextBox_HTML.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 515)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "HTML Code"
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(1264, 132)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Objects"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tabObjectSpy
        '
        Me.tabObjectSpy.Controls.Add(Me.TabPage1)
        Me.tabObjectSpy.Location = New System.Drawing.Point(15, 538)
        Me.tabObjectSpy.Name = "tabObjectSpy"
        Me.tabObjectSpy.SelectedIndex = 0
        Me.tabObjectSpy.Size = New System.Drawing.Size(1272, 158)
        Me.tabObjectSpy.TabIndex = 27
        '
        'dgbObjectDetails
        '
        Me.dgbObjectDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgbObjectDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgbObjectDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.TagName, Me.ObjName, Me.ClsName, Me.XpathR, Me.XpathA, Me.FrmID, Me.FrmName})
        Me.dgbObjectDetails.Location = New System.Drawing.Point(15, 472)
        Me.dgbObjectDetails.Name = "dgbObjectDetails"
        Me.dgbObjectDetails.ReadOnly = True
        Me.dgbObjectDetails.Size = New System.Drawing.Size(1275, 60)
        Me.dgbObjectDetails.TabIndex = 28
        '
        'btnGetPageProperties
        '
        Me.btnGetPageProperties.Location = New System.Drawing.Point(1136, 536)
        Me.btnGetPageProperties.Name = "btnGetPageProperties"
        Me.btnGetPageProperties.Size = New System.Drawing.Size(41, 23)
        Me.btnGetPageProperties.TabIndex = 30
        Me.btnGetPageProperties.UseVisualStyleBackColor = True
        '
        'btnSaveObjectInfo
        '
        Me.btnSaveObjectInfo.Location = New System.Drawing.Point(1184, 536)
        Me.btnSaveObjectInfo.Name = "btnSaveObjectInfo"
        Me.btnSaveObjectInfo.Size = New System.Drawing.Size(29, 21)
        Me.btnSaveObjectInfo.TabIndex = 29
        Me.btnSaveObjectInfo.UseVisualStyleBackColor = True
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'TagName
        '
        Me.TagName.HeaderText = "Tag Name"
        Me.TagName.Name = "TagName"
        Me.TagName.ReadOnly = True
        '
        'ObjName
        '
        Me.ObjName.HeaderText = "Name"
        Me.ObjName.Name = "ObjName"
        Me.ObjName.ReadOnly = True
        '
        'ClsName
        '
        Me.ClsName.HeaderText = "Class Name"
        Me.ClsName.Name = "ClsName"
        Me.ClsName.ReadOnly = True
        '
        'XpathR
        '
        Me.XpathR.HeaderText = "Relative Xpath"
        Me.XpathR.Name = "XpathR"
        Me.XpathR.ReadOnly = True
        '
        'XpathA
        '
        Me.XpathA.HeaderText = "Absolute Xpath"
        Me.XpathA.Name = "XpathA"
        Me.XpathA.ReadOnly = True
        '
        'FrmID
        '
        Me.FrmID.HeaderText = "FrameID"
        Me.FrmID.Name = "FrmID"
        Me.FrmID.ReadOnly = True
        '
        'FrmName
        '
        Me.FrmName.HeaderText = "FrameName"
        Me.FrmName.Name = "FrmName"
        Me.FrmName.ReadOnly = True
        '
        'dlgObjectSpywindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 708)
        Me.Controls.Add(Me.btnGetPageProperties)
        Me.Controls.Add(Me.btnSaveObjectInfo)
        Me.Controls.Add(Me.tabObjectSpy)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox_HTML)
        Me.Controls.Add(Me.Forward)
        Me.Controls.Add(Me.Back)
        Me.Controls.Add(Me.CommandButton1)
        Me.Controls.Add(Me.TextBox_URL)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgbObjectDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "dlgObjectSpywindow"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Object Spy"
        Me.GroupBox1.ResumeLayout(False)
        Me.tabObjectSpy.ResumeLayout(False)
        CType(Me.dgbObjectDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TextBox_URL As System.Windows.Forms.TextBox
    Friend WithEvents CommandButton1 As System.Windows.Forms.Button
    Friend WithEvents Back As System.Windows.Forms.Button
    Friend WithEvents Forward As System.Windows.Forms.Button
    Friend WithEvents TextBox_HTML As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tabObjectSpy As System.Windows.Forms.TabControl
    Friend WithEvents dgbObjectDetails As System.Windows.Forms.DataGridView
    Friend WithEvents btnSaveObjectInfo As System.Windows.Forms.Button
    Friend WithEvents btnGetPageProperties As Button
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents TagName As DataGridViewTextBoxColumn
    Friend WithEvents ObjName As DataGridViewTextBoxColumn
    Friend WithEvents ClsName As DataGridViewTextBoxColumn
    Friend WithEvents XpathR As DataGridViewTextBoxColumn
    Friend WithEvents XpathA As DataGridViewTextBoxColumn
    Friend WithEvents FrmID As DataGridViewTextBoxColumn
    Friend WithEvents FrmName As DataGridViewTextBoxColumn
End Class
