<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGraph
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.panelLogSummary = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotalPassed = New System.Windows.Forms.TextBox()
        Me.txtTotalFailed = New System.Windows.Forms.TextBox()
        Me.txtTotalNotRun = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pbTotal = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotalPassed = New System.Windows.Forms.Label()
        Me.lblTotalFailed = New System.Windows.Forms.Label()
        Me.lblTotalNotRun = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pbCycle = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pbStep = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pbSuite = New System.Windows.Forms.PictureBox()
        Me.lblStepPassed = New System.Windows.Forms.Label()
        Me.lblSuitePassed = New System.Windows.Forms.Label()
        Me.lblStepFailed = New System.Windows.Forms.Label()
        Me.lblStepNotRun = New System.Windows.Forms.Label()
        Me.lblSuiteFailed = New System.Windows.Forms.Label()
        Me.lblSuiteNotRun = New System.Windows.Forms.Label()
        Me.lblCyclePassed = New System.Windows.Forms.Label()
        Me.lblCycleFailed = New System.Windows.Forms.Label()
        Me.lblCycleNotRun = New System.Windows.Forms.Label()
        Me.lblExecSummary = New System.Windows.Forms.Label()
        Me.panelLogSummary.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pbTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.pbCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSuite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelLogSummary
        '
        Me.panelLogSummary.AutoScroll = True
        Me.panelLogSummary.AutoSize = True
        Me.panelLogSummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelLogSummary.Controls.Add(Me.TableLayoutPanel4)
        Me.panelLogSummary.Controls.Add(Me.Label2)
        Me.panelLogSummary.Location = New System.Drawing.Point(0, 0)
        Me.panelLogSummary.Name = "panelLogSummary"
        Me.panelLogSummary.Size = New System.Drawing.Size(200, 100)
        Me.panelLogSummary.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 316)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(788, 164)
        Me.TableLayoutPanel4.TabIndex = 31
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.8421!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.1579!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTotalPassed, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTotalFailed, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTotalNotRun, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 7)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(388, 149)
        Me.TableLayoutPanel3.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(135, 49)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Total Not Run"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotalPassed
        '
        Me.txtTotalPassed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTotalPassed.BackColor = System.Drawing.Color.Green
        Me.txtTotalPassed.Location = New System.Drawing.Point(147, 15)
        Me.txtTotalPassed.Name = "txtTotalPassed"
        Me.txtTotalPassed.Size = New System.Drawing.Size(236, 20)
        Me.txtTotalPassed.TabIndex = 8
        Me.txtTotalPassed.Text = "0"
        Me.txtTotalPassed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalFailed
        '
        Me.txtTotalFailed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTotalFailed.BackColor = System.Drawing.Color.Red
        Me.txtTotalFailed.Location = New System.Drawing.Point(147, 63)
        Me.txtTotalFailed.Name = "txtTotalFailed"
        Me.txtTotalFailed.Size = New System.Drawing.Size(236, 20)
        Me.txtTotalFailed.TabIndex = 9
        Me.txtTotalFailed.Text = "0"
        Me.txtTotalFailed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalNotRun
        '
        Me.txtTotalNotRun.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTotalNotRun.BackColor = System.Drawing.Color.Yellow
        Me.txtTotalNotRun.Location = New System.Drawing.Point(147, 112)
        Me.txtTotalNotRun.Name = "txtTotalNotRun"
        Me.txtTotalNotRun.Size = New System.Drawing.Size(236, 20)
        Me.txtTotalNotRun.TabIndex = 10
        Me.txtTotalNotRun.Text = "0"
        Me.txtTotalNotRun.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(135, 47)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Total Failed"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 47)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Total Passed"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 291)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 20)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Execution Summary - Graph"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.99246!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.12993!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.81296!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.06465!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 3, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(158, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 98)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Cycle Driver Table"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pbTotal, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 342)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(788, 164)
        Me.TableLayoutPanel1.TabIndex = 31
        '
        'pbTotal
        '
        Me.pbTotal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbTotal.Location = New System.Drawing.Point(526, 17)
        Me.pbTotal.Name = "pbTotal"
        Me.pbTotal.Size = New System.Drawing.Size(130, 130)
        Me.pbTotal.TabIndex = 29
        Me.pbTotal.TabStop = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.8421!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.1579!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTotalPassed, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTotalFailed, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTotalNotRun, 1, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 7)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(388, 149)
        Me.TableLayoutPanel5.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 51)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Total Not Run"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 47)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Total Failed"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 47)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Total Passed"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPassed
        '
        Me.lblTotalPassed.AutoSize = True
        Me.lblTotalPassed.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTotalPassed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalPassed.Location = New System.Drawing.Point(146, 1)
        Me.lblTotalPassed.Name = "lblTotalPassed"
        Me.lblTotalPassed.Size = New System.Drawing.Size(238, 47)
        Me.lblTotalPassed.TabIndex = 26
        Me.lblTotalPassed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalFailed
        '
        Me.lblTotalFailed.AutoSize = True
        Me.lblTotalFailed.BackColor = System.Drawing.Color.Red
        Me.lblTotalFailed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalFailed.Location = New System.Drawing.Point(146, 49)
        Me.lblTotalFailed.Name = "lblTotalFailed"
        Me.lblTotalFailed.Size = New System.Drawing.Size(238, 47)
        Me.lblTotalFailed.TabIndex = 27
        Me.lblTotalFailed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalNotRun
        '
        Me.lblTotalNotRun.AutoSize = True
        Me.lblTotalNotRun.BackColor = System.Drawing.Color.Yellow
        Me.lblTotalNotRun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalNotRun.Location = New System.Drawing.Point(146, 97)
        Me.lblTotalNotRun.Name = "lblTotalNotRun"
        Me.lblTotalNotRun.Size = New System.Drawing.Size(238, 51)
        Me.lblTotalNotRun.TabIndex = 28
        Me.lblTotalNotRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 307)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(256, 20)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Execution Summary - Graph"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.99246!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.12993!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.81296!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.06465!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label7, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.pbCycle, 3, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.pbStep, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label14, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label15, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.pbSuite, 2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblStepPassed, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblSuitePassed, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblStepFailed, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblStepNotRun, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblSuiteFailed, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblSuiteNotRun, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblCyclePassed, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblCycleFailed, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblCycleNotRun, 3, 3)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 33)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(788, 251)
        Me.TableLayoutPanel6.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(617, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(167, 27)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Cycle Driver Table"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbCycle
        '
        Me.pbCycle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbCycle.Location = New System.Drawing.Point(635, 116)
        Me.pbCycle.Name = "pbCycle"
        Me.pbCycle.Size = New System.Drawing.Size(130, 130)
        Me.pbCycle.TabIndex = 28
        Me.pbCycle.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 27)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Not Run"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbStep
        '
        Me.pbStep.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbStep.Location = New System.Drawing.Point(184, 116)
        Me.pbStep.Name = "pbStep"
        Me.pbStep.Size = New System.Drawing.Size(130, 130)
        Me.pbStep.TabIndex = 26
        Me.pbStep.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 27)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Failed"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(127, 27)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Passed"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(138, 1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(222, 27)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Step Table"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(367, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(243, 27)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Suite Table"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbSuite
        '
        Me.pbSuite.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbSuite.Location = New System.Drawing.Point(423, 116)
        Me.pbSuite.Name = "pbSuite"
        Me.pbSuite.Size = New System.Drawing.Size(130, 130)
        Me.pbSuite.TabIndex = 27
        Me.pbSuite.TabStop = False
        '
        'lblStepPassed
        '
        Me.lblStepPassed.AutoSize = True
        Me.lblStepPassed.BackColor = System.Drawing.Color.LimeGreen
        Me.lblStepPassed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStepPassed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStepPassed.Location = New System.Drawing.Point(138, 29)
        Me.lblStepPassed.Name = "lblStepPassed"
        Me.lblStepPassed.Size = New System.Drawing.Size(222, 27)
        Me.lblStepPassed.TabIndex = 30
        Me.lblStepPassed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSuitePassed
        '
        Me.lblSuitePassed.AutoSize = True
        Me.lblSuitePassed.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSuitePassed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSuitePassed.Location = New System.Drawing.Point(367, 29)
        Me.lblSuitePassed.Name = "lblSuitePassed"
        Me.lblSuitePassed.Size = New System.Drawing.Size(243, 27)
        Me.lblSuitePassed.TabIndex = 31
        Me.lblSuitePassed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStepFailed
        '
        Me.lblStepFailed.AutoSize = True
        Me.lblStepFailed.BackColor = System.Drawing.Color.Red
        Me.lblStepFailed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStepFailed.Location = New System.Drawing.Point(138, 57)
        Me.lblStepFailed.Name = "lblStepFailed"
        Me.lblStepFailed.Size = New System.Drawing.Size(222, 27)
        Me.lblStepFailed.TabIndex = 32
        Me.lblStepFailed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStepNotRun
        '
        Me.lblStepNotRun.AutoSize = True
        Me.lblStepNotRun.BackColor = System.Drawing.Color.Yellow
        Me.lblStepNotRun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStepNotRun.Location = New System.Drawing.Point(138, 85)
        Me.lblStepNotRun.Name = "lblStepNotRun"
        Me.lblStepNotRun.Size = New System.Drawing.Size(222, 27)
        Me.lblStepNotRun.TabIndex = 33
        Me.lblStepNotRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSuiteFailed
        '
        Me.lblSuiteFailed.AutoSize = True
        Me.lblSuiteFailed.BackColor = System.Drawing.Color.Red
        Me.lblSuiteFailed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSuiteFailed.Location = New System.Drawing.Point(367, 57)
        Me.lblSuiteFailed.Name = "lblSuiteFailed"
        Me.lblSuiteFailed.Size = New System.Drawing.Size(243, 27)
        Me.lblSuiteFailed.TabIndex = 34
        Me.lblSuiteFailed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSuiteNotRun
        '
        Me.lblSuiteNotRun.AutoSize = True
        Me.lblSuiteNotRun.BackColor = System.Drawing.Color.Yellow
        Me.lblSuiteNotRun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSuiteNotRun.Location = New System.Drawing.Point(367, 85)
        Me.lblSuiteNotRun.Name = "lblSuiteNotRun"
        Me.lblSuiteNotRun.Size = New System.Drawing.Size(243, 27)
        Me.lblSuiteNotRun.TabIndex = 35
        Me.lblSuiteNotRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCyclePassed
        '
        Me.lblCyclePassed.AutoSize = True
        Me.lblCyclePassed.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCyclePassed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCyclePassed.Location = New System.Drawing.Point(617, 29)
        Me.lblCyclePassed.Name = "lblCyclePassed"
        Me.lblCyclePassed.Size = New System.Drawing.Size(167, 27)
        Me.lblCyclePassed.TabIndex = 36
        Me.lblCyclePassed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCycleFailed
        '
        Me.lblCycleFailed.AutoSize = True
        Me.lblCycleFailed.BackColor = System.Drawing.Color.Red
        Me.lblCycleFailed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCycleFailed.Location = New System.Drawing.Point(617, 57)
        Me.lblCycleFailed.Name = "lblCycleFailed"
        Me.lblCycleFailed.Size = New System.Drawing.Size(167, 27)
        Me.lblCycleFailed.TabIndex = 37
        Me.lblCycleFailed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCycleNotRun
        '
        Me.lblCycleNotRun.AutoSize = True
        Me.lblCycleNotRun.BackColor = System.Drawing.Color.Yellow
        Me.lblCycleNotRun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCycleNotRun.Location = New System.Drawing.Point(617, 85)
        Me.lblCycleNotRun.Name = "lblCycleNotRun"
        Me.lblCycleNotRun.Size = New System.Drawing.Size(167, 27)
        Me.lblCycleNotRun.TabIndex = 38
        Me.lblCycleNotRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExecSummary
        '
        Me.lblExecSummary.AutoSize = True
        Me.lblExecSummary.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblExecSummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExecSummary.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExecSummary.Location = New System.Drawing.Point(0, 5)
        Me.lblExecSummary.Name = "lblExecSummary"
        Me.lblExecSummary.Size = New System.Drawing.Size(360, 20)
        Me.lblExecSummary.TabIndex = 0
        Me.lblExecSummary.Text = "Execution Summary - Tablewise Results"
        Me.lblExecSummary.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ucGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblExecSummary)
        Me.Controls.Add(Me.TableLayoutPanel6)
        Me.Name = "ucGraph"
        Me.Size = New System.Drawing.Size(798, 518)
        Me.panelLogSummary.ResumeLayout(False)
        Me.panelLogSummary.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.pbTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.pbCycle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSuite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents panelLogSummary As Panel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Label10 As Label
    Friend WithEvents txtTotalPassed As TextBox
    Friend WithEvents txtTotalFailed As TextBox
    Friend WithEvents txtTotalNotRun As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents pbTotal As PictureBox
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label7 As Label
    Friend WithEvents pbCycle As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents pbStep As PictureBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents pbSuite As PictureBox
    Friend WithEvents lblExecSummary As Label
    Friend WithEvents lblTotalPassed As Label
    Friend WithEvents lblTotalFailed As Label
    Friend WithEvents lblTotalNotRun As Label
    Friend WithEvents lblStepPassed As Label
    Friend WithEvents lblSuitePassed As Label
    Friend WithEvents lblStepFailed As Label
    Friend WithEvents lblStepNotRun As Label
    Friend WithEvents lblSuiteFailed As Label
    Friend WithEvents lblSuiteNotRun As Label
    Friend WithEvents lblCyclePassed As Label
    Friend WithEvents lblCycleFailed As Label
    Friend WithEvents lblCycleNotRun As Label
End Class
