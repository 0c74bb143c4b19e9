Partial Class SpiralParent
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpiralParent))
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsProjectExplorer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsPEAddNewTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPECopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPEPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPEDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPERename = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPEAddNewFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPEDeleteFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsALMSync = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgListProjectExplorer = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsLogExplorer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmLogDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMainTab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsMainTabClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMainTabCloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMainTabCloseAllButThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddRemoveColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyColumnHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsCopyRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPasteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsInsertNewRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsAboveSelectedRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBelowSelectedRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsCommentRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsUnCommentRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.BreakPointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsInsertBreakpoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsRemoveBreakpoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsRemoveAllBreakpoints = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditObjectName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasswordEncoderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RunTimeVariablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportStepDescription = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportTestData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportTestStepDescriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ALMSyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutomationProjectSyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObjectSpyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportTestDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvironmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CredentialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSeleniumIDEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLNotepadToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.XPathCheckerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.OpenProjectSC = New System.Windows.Forms.ToolStripButton()
        Me.NewTableSC = New System.Windows.Forms.ToolStripButton()
        Me.SaveTableSC = New System.Windows.Forms.ToolStripButton()
        Me.RefreshSC = New System.Windows.Forms.ToolStripButton()
        Me.StopSC = New System.Windows.Forms.ToolStripButton()
        Me.PauseSC = New System.Windows.Forms.ToolStripButton()
        Me.RunSC = New System.Windows.Forms.ToolStripButton()
        Me.ObjectSpySC = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.rtbMessage = New System.Windows.Forms.RichTextBox()
        Me.tabMenu = New System.Windows.Forms.TabControl()
        Me.tabPageProjectExplorer = New System.Windows.Forms.TabPage()
        Me.tvwProjectExplorer = New System.Windows.Forms.TreeView()
        Me.tabPageLogExplorer = New System.Windows.Forms.TabPage()
        Me.tvwLogExplorer = New System.Windows.Forms.TreeView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.NewProjectToolStripMenu = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RunToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImportTestScriptsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportTestScriptStepsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsProjectExplorer.SuspendLayout()
        Me.cmsLogExplorer.SuspendLayout()
        Me.cmsMainTab.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.tabMenu.SuspendLayout()
        Me.tabPageProjectExplorer.SuspendLayout()
        Me.tabPageLogExplorer.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(38, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'cmsProjectExplorer
        '
        Me.cmsProjectExplorer.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsProjectExplorer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPEAddNewTable, Me.cmsPECopy, Me.cmsPEPaste, Me.cmsPEDelete, Me.cmsPERename, Me.cmsPEAddNewFolder, Me.cmsPEDeleteFolder, Me.cmsRun, Me.cmsALMSync})
        Me.cmsProjectExplorer.Name = "cmsProjectExplorer"
        Me.cmsProjectExplorer.Size = New System.Drawing.Size(151, 202)
        '
        'cmsPEAddNewTable
        '
        Me.cmsPEAddNewTable.Name = "cmsPEAddNewTable"
        Me.cmsPEAddNewTable.Size = New System.Drawing.Size(150, 22)
        Me.cmsPEAddNewTable.Text = "Add New Table"
        Me.cmsPEAddNewTable.Visible = False
        '
        'cmsPECopy
        '
        Me.cmsPECopy.Name = "cmsPECopy"
        Me.cmsPECopy.Size = New System.Drawing.Size(150, 22)
        Me.cmsPECopy.Text = "Copy"
        Me.cmsPECopy.Visible = False
        '
        'cmsPEPaste
        '
        Me.cmsPEPaste.Name = "cmsPEPaste"
        Me.cmsPEPaste.Size = New System.Drawing.Size(150, 22)
        Me.cmsPEPaste.Text = "Paste"
        Me.cmsPEPaste.Visible = False
        '
        'cmsPEDelete
        '
        Me.cmsPEDelete.Name = "cmsPEDelete"
        Me.cmsPEDelete.Size = New System.Drawing.Size(150, 22)
        Me.cmsPEDelete.Text = "Delete"
        Me.cmsPEDelete.Visible = False
        '
        'cmsPERename
        '
        Me.cmsPERename.Name = "cmsPERename"
        Me.cmsPERename.Size = New System.Drawing.Size(150, 22)
        Me.cmsPERename.Text = "Rename"
        Me.cmsPERename.Visible = False
        '
        'cmsPEAddNewFolder
        '
        Me.cmsPEAddNewFolder.Name = "cmsPEAddNewFolder"
        Me.cmsPEAddNewFolder.Size = New System.Drawing.Size(150, 22)
        Me.cmsPEAddNewFolder.Text = "Add New Folder"
        Me.cmsPEAddNewFolder.Visible = False
        '
        'cmsPEDeleteFolder
        '
        Me.cmsPEDeleteFolder.Name = "cmsPEDeleteFolder"
        Me.cmsPEDeleteFolder.Size = New System.Drawing.Size(150, 22)
        Me.cmsPEDeleteFolder.Text = "Delete Folder"
        '
        'cmsRun
        '
        Me.cmsRun.Name = "cmsRun"
        Me.cmsRun.Size = New System.Drawing.Size(150, 22)
        Me.cmsRun.Text = "Run"
        Me.cmsRun.Visible = False
        '
        'cmsALMSync
        '
        Me.cmsALMSync.Name = "cmsALMSync"
        Me.cmsALMSync.Size = New System.Drawing.Size(150, 22)
        Me.cmsALMSync.Text = "ALMSync"
        '
        'imgListProjectExplorer
        '
        Me.imgListProjectExplorer.ImageStream = CType(resources.GetObject("imgListProjectExplorer.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListProjectExplorer.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListProjectExplorer.Images.SetKeyName(0, "F1.ico")
        Me.imgListProjectExplorer.Images.SetKeyName(1, "File.ico")
        Me.imgListProjectExplorer.Images.SetKeyName(2, "Folder.png")
        Me.imgListProjectExplorer.Images.SetKeyName(3, "Folder2.png")
        Me.imgListProjectExplorer.Images.SetKeyName(4, "Folder1.png")
        Me.imgListProjectExplorer.Images.SetKeyName(5, "Page1.png")
        Me.imgListProjectExplorer.Images.SetKeyName(6, "Component1.png")
        Me.imgListProjectExplorer.Images.SetKeyName(7, "TDFolder3.png")
        Me.imgListProjectExplorer.Images.SetKeyName(8, "TDFile.png")
        Me.imgListProjectExplorer.Images.SetKeyName(9, "TSFolder.png")
        Me.imgListProjectExplorer.Images.SetKeyName(10, "TSScript.png")
        Me.imgListProjectExplorer.Images.SetKeyName(11, "bfolder.png")
        Me.imgListProjectExplorer.Images.SetKeyName(12, "bs.png")
        '
        'cmsLogExplorer
        '
        Me.cmsLogExplorer.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsLogExplorer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmLogDelete})
        Me.cmsLogExplorer.Name = "cmsLogExplorer"
        Me.cmsLogExplorer.Size = New System.Drawing.Size(106, 26)
        '
        'cmLogDelete
        '
        Me.cmLogDelete.Name = "cmLogDelete"
        Me.cmLogDelete.Size = New System.Drawing.Size(105, 22)
        Me.cmLogDelete.Text = "Delete"
        '
        'cmsMainTab
        '
        Me.cmsMainTab.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMainTab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsMainTabClose, Me.cmsMainTabCloseAll, Me.cmsMainTabCloseAllButThis, Me.ToolStripSeparator1, Me.AddRemoveColumns, Me.CopyColumnHeader, Me.cmsCopyRows, Me.cmsPasteRows, Me.cmsInsertNewRow, Me.cmsCommentRows, Me.cmsUnCommentRows, Me.BreakPointToolStripMenuItem, Me.cmsDeleteRows, Me.EditObjectName, Me.ToolStripSeparator2, Me.cmsRefresh})
        Me.cmsMainTab.Name = "cmsMainTab"
        Me.cmsMainTab.Size = New System.Drawing.Size(180, 324)
        '
        'cmsMainTabClose
        '
        Me.cmsMainTabClose.Name = "cmsMainTabClose"
        Me.cmsMainTabClose.Size = New System.Drawing.Size(179, 22)
        Me.cmsMainTabClose.Text = "Close"
        '
        'cmsMainTabCloseAll
        '
        Me.cmsMainTabCloseAll.Name = "cmsMainTabCloseAll"
        Me.cmsMainTabCloseAll.Size = New System.Drawing.Size(179, 22)
        Me.cmsMainTabCloseAll.Text = "Close All"
        '
        'cmsMainTabCloseAllButThis
        '
        Me.cmsMainTabCloseAllButThis.Name = "cmsMainTabCloseAllButThis"
        Me.cmsMainTabCloseAllButThis.Size = New System.Drawing.Size(179, 22)
        Me.cmsMainTabCloseAllButThis.Text = "Close All But This"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(176, 6)
        '
        'AddRemoveColumns
        '
        Me.AddRemoveColumns.Name = "AddRemoveColumns"
        Me.AddRemoveColumns.Size = New System.Drawing.Size(179, 22)
        Me.AddRemoveColumns.Text = "Add-Remove Columns"
        '
        'CopyColumnHeader
        '
        Me.CopyColumnHeader.Name = "CopyColumnHeader"
        Me.CopyColumnHeader.Size = New System.Drawing.Size(179, 22)
        Me.CopyColumnHeader.Text = "Copy Column Header"
        '
        'cmsCopyRows
        '
        Me.cmsCopyRows.Name = "cmsCopyRows"
        Me.cmsCopyRows.Size = New System.Drawing.Size(179, 22)
        Me.cmsCopyRows.Text = "Copy Rows"
        '
        'cmsPasteRows
        '
        Me.cmsPasteRows.Name = "cmsPasteRows"
        Me.cmsPasteRows.Size = New System.Drawing.Size(179, 22)
        Me.cmsPasteRows.Text = "Paste Rows"
        '
        'cmsInsertNewRow
        '
        Me.cmsInsertNewRow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsAboveSelectedRow, Me.cmsBelowSelectedRow})
        Me.cmsInsertNewRow.Name = "cmsInsertNewRow"
        Me.cmsInsertNewRow.Size = New System.Drawing.Size(179, 22)
        Me.cmsInsertNewRow.Text = "Insert New Row"
        '
        'cmsAboveSelectedRow
        '
        Me.cmsAboveSelectedRow.Name = "cmsAboveSelectedRow"
        Me.cmsAboveSelectedRow.Size = New System.Drawing.Size(173, 22)
        Me.cmsAboveSelectedRow.Text = "Above Selected Row"
        '
        'cmsBelowSelectedRow
        '
        Me.cmsBelowSelectedRow.Name = "cmsBelowSelectedRow"
        Me.cmsBelowSelectedRow.Size = New System.Drawing.Size(173, 22)
        Me.cmsBelowSelectedRow.Text = "Below Selected Row"
        '
        'cmsCommentRows
        '
        Me.cmsCommentRows.Name = "cmsCommentRows"
        Me.cmsCommentRows.Size = New System.Drawing.Size(179, 22)
        Me.cmsCommentRows.Text = "Comment Rows"
        '
        'cmsUnCommentRows
        '
        Me.cmsUnCommentRows.Name = "cmsUnCommentRows"
        Me.cmsUnCommentRows.Size = New System.Drawing.Size(179, 22)
        Me.cmsUnCommentRows.Text = "UnComment Rows"
        '
        'BreakPointToolStripMenuItem
        '
        Me.BreakPointToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsInsertBreakpoint, Me.cmsRemoveBreakpoint, Me.cmsRemoveAllBreakpoints})
        Me.BreakPointToolStripMenuItem.Name = "BreakPointToolStripMenuItem"
        Me.BreakPointToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.BreakPointToolStripMenuItem.Text = "Breakpoint"
        '
        'cmsInsertBreakpoint
        '
        Me.cmsInsertBreakpoint.Name = "cmsInsertBreakpoint"
        Me.cmsInsertBreakpoint.Size = New System.Drawing.Size(186, 22)
        Me.cmsInsertBreakpoint.Text = "Insert Breakpoint"
        '
        'cmsRemoveBreakpoint
        '
        Me.cmsRemoveBreakpoint.Name = "cmsRemoveBreakpoint"
        Me.cmsRemoveBreakpoint.Size = New System.Drawing.Size(186, 22)
        Me.cmsRemoveBreakpoint.Text = "Remove Breakpoint"
        '
        'cmsRemoveAllBreakpoints
        '
        Me.cmsRemoveAllBreakpoints.Name = "cmsRemoveAllBreakpoints"
        Me.cmsRemoveAllBreakpoints.Size = New System.Drawing.Size(186, 22)
        Me.cmsRemoveAllBreakpoints.Text = "Remove All Breakpoints"
        '
        'cmsDeleteRows
        '
        Me.cmsDeleteRows.Name = "cmsDeleteRows"
        Me.cmsDeleteRows.Size = New System.Drawing.Size(179, 22)
        Me.cmsDeleteRows.Text = "Delete Rows"
        '
        'EditObjectName
        '
        Me.EditObjectName.Name = "EditObjectName"
        Me.EditObjectName.Size = New System.Drawing.Size(179, 22)
        Me.EditObjectName.Text = "EditObjectName"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(176, 6)
        '
        'cmsRefresh
        '
        Me.cmsRefresh.Name = "cmsRefresh"
        Me.cmsRefresh.Size = New System.Drawing.Size(179, 22)
        Me.cmsRefresh.Text = "Refresh"
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.MenuBar
        Me.MenuStrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ProjectToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(0)
        Me.MenuStrip.Size = New System.Drawing.Size(1284, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.BackColor = System.Drawing.Color.Transparent
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.NewTableToolStripMenuItem, Me.CloseProjectToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAllToolStripMenuItem, Me.ToolStripSeparator4, Me.PasswordEncoderToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(46, 24)
        Me.FileMenu.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(230, 24)
        Me.OpenToolStripMenuItem.Text = "&Open Project"
        '
        'NewTableToolStripMenuItem
        '
        Me.NewTableToolStripMenuItem.Name = "NewTableToolStripMenuItem"
        Me.NewTableToolStripMenuItem.Size = New System.Drawing.Size(230, 24)
        Me.NewTableToolStripMenuItem.Text = "New Table"
        '
        'CloseProjectToolStripMenuItem
        '
        Me.CloseProjectToolStripMenuItem.Name = "CloseProjectToolStripMenuItem"
        Me.CloseProjectToolStripMenuItem.Size = New System.Drawing.Size(230, 24)
        Me.CloseProjectToolStripMenuItem.Text = "Close Project"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(230, 24)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAllToolStripMenuItem
        '
        Me.SaveAllToolStripMenuItem.Name = "SaveAllToolStripMenuItem"
        Me.SaveAllToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAllToolStripMenuItem.Size = New System.Drawing.Size(230, 24)
        Me.SaveAllToolStripMenuItem.Text = "Save All"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(227, 6)
        '
        'PasswordEncoderToolStripMenuItem
        '
        Me.PasswordEncoderToolStripMenuItem.Name = "PasswordEncoderToolStripMenuItem"
        Me.PasswordEncoderToolStripMenuItem.Size = New System.Drawing.Size(230, 24)
        Me.PasswordEncoderToolStripMenuItem.Text = "Password Encoder"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(227, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(230, 24)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditRows, Me.EditTable, Me.RefreshProjectToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(49, 24)
        Me.EditMenu.Text = "&Edit"
        '
        'EditRows
        '
        Me.EditRows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyRows, Me.PasteRows, Me.DeleteRows})
        Me.EditRows.Name = "EditRows"
        Me.EditRows.Size = New System.Drawing.Size(135, 24)
        Me.EditRows.Text = "Rows"
        '
        'CopyRows
        '
        Me.CopyRows.Image = CType(resources.GetObject("CopyRows.Image"), System.Drawing.Image)
        Me.CopyRows.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyRows.Name = "CopyRows"
        Me.CopyRows.Size = New System.Drawing.Size(129, 26)
        Me.CopyRows.Text = "&Copy"
        '
        'PasteRows
        '
        Me.PasteRows.Image = CType(resources.GetObject("PasteRows.Image"), System.Drawing.Image)
        Me.PasteRows.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteRows.Name = "PasteRows"
        Me.PasteRows.ShowShortcutKeys = False
        Me.PasteRows.Size = New System.Drawing.Size(129, 26)
        Me.PasteRows.Text = "&Paste"
        '
        'DeleteRows
        '
        Me.DeleteRows.Name = "DeleteRows"
        Me.DeleteRows.Size = New System.Drawing.Size(129, 26)
        Me.DeleteRows.Text = "Delete"
        '
        'EditTable
        '
        Me.EditTable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyTable, Me.PasteTable, Me.DeleteTable, Me.RenameTable})
        Me.EditTable.Name = "EditTable"
        Me.EditTable.Size = New System.Drawing.Size(135, 24)
        Me.EditTable.Text = "Table"
        '
        'CopyTable
        '
        Me.CopyTable.Image = CType(resources.GetObject("CopyTable.Image"), System.Drawing.Image)
        Me.CopyTable.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyTable.Name = "CopyTable"
        Me.CopyTable.Size = New System.Drawing.Size(143, 26)
        Me.CopyTable.Text = "&Copy"
        '
        'PasteTable
        '
        Me.PasteTable.Image = CType(resources.GetObject("PasteTable.Image"), System.Drawing.Image)
        Me.PasteTable.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteTable.Name = "PasteTable"
        Me.PasteTable.Size = New System.Drawing.Size(143, 26)
        Me.PasteTable.Text = "&Paste"
        '
        'DeleteTable
        '
        Me.DeleteTable.Name = "DeleteTable"
        Me.DeleteTable.Size = New System.Drawing.Size(143, 26)
        Me.DeleteTable.Text = "Delete"
        '
        'RenameTable
        '
        Me.RenameTable.Name = "RenameTable"
        Me.RenameTable.Size = New System.Drawing.Size(143, 26)
        Me.RenameTable.Text = "Rename"
        '
        'RefreshProjectToolStripMenuItem
        '
        Me.RefreshProjectToolStripMenuItem.Name = "RefreshProjectToolStripMenuItem"
        Me.RefreshProjectToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.RefreshProjectToolStripMenuItem.Text = "Refresh"
        '
        'ProjectToolStripMenuItem
        '
        Me.ProjectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator6, Me.RunTimeVariablesToolStripMenuItem, Me.ProjectPropertiesToolStripMenuItem, Me.ImportStepDescription, Me.ImportTestData, Me.ExportTestStepDescriptionToolStripMenuItem, Me.ALMSyncToolStripMenuItem, Me.AutomationProjectSyncToolStripMenuItem, Me.ObjectSpyToolStripMenuItem, Me.ExportTestDataToolStripMenuItem, Me.EnvironmentToolStripMenuItem, Me.CredentialsToolStripMenuItem, Me.ImportSeleniumIDEToolStripMenuItem, Me.ImportTestScriptsToolStripMenuItem, Me.ImportTestScriptStepsToolStripMenuItem})
        Me.ProjectToolStripMenuItem.Enabled = False
        Me.ProjectToolStripMenuItem.Name = "ProjectToolStripMenuItem"
        Me.ProjectToolStripMenuItem.Size = New System.Drawing.Size(70, 24)
        Me.ProjectToolStripMenuItem.Text = "Project"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(285, 6)
        '
        'RunTimeVariablesToolStripMenuItem
        '
        Me.RunTimeVariablesToolStripMenuItem.Name = "RunTimeVariablesToolStripMenuItem"
        Me.RunTimeVariablesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RunTimeVariablesToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.RunTimeVariablesToolStripMenuItem.Text = "Run Time Variables"
        '
        'ProjectPropertiesToolStripMenuItem
        '
        Me.ProjectPropertiesToolStripMenuItem.Name = "ProjectPropertiesToolStripMenuItem"
        Me.ProjectPropertiesToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.ProjectPropertiesToolStripMenuItem.Text = "Project Properties"
        '
        'ImportStepDescription
        '
        Me.ImportStepDescription.Name = "ImportStepDescription"
        Me.ImportStepDescription.ShortcutKeyDisplayString = "Alt+I"
        Me.ImportStepDescription.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ImportStepDescription.Size = New System.Drawing.Size(288, 24)
        Me.ImportStepDescription.Text = "&Import Step Description"
        '
        'ImportTestData
        '
        Me.ImportTestData.Name = "ImportTestData"
        Me.ImportTestData.ShortcutKeyDisplayString = "Alt+D"
        Me.ImportTestData.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ImportTestData.Size = New System.Drawing.Size(288, 24)
        Me.ImportTestData.Text = "&Import Test Data"
        '
        'ExportTestStepDescriptionToolStripMenuItem
        '
        Me.ExportTestStepDescriptionToolStripMenuItem.Name = "ExportTestStepDescriptionToolStripMenuItem"
        Me.ExportTestStepDescriptionToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.ExportTestStepDescriptionToolStripMenuItem.Text = "Export Test Step Description"
        '
        'ALMSyncToolStripMenuItem
        '
        Me.ALMSyncToolStripMenuItem.Name = "ALMSyncToolStripMenuItem"
        Me.ALMSyncToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.ALMSyncToolStripMenuItem.Text = "ALM Sync"
        '
        'AutomationProjectSyncToolStripMenuItem
        '
        Me.AutomationProjectSyncToolStripMenuItem.Name = "AutomationProjectSyncToolStripMenuItem"
        Me.AutomationProjectSyncToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.AutomationProjectSyncToolStripMenuItem.Text = "Automation Project Sync"
        '
        'ObjectSpyToolStripMenuItem
        '
        Me.ObjectSpyToolStripMenuItem.Name = "ObjectSpyToolStripMenuItem"
        Me.ObjectSpyToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.ObjectSpyToolStripMenuItem.Text = "Object Spy"
        '
        'ExportTestDataToolStripMenuItem
        '
        Me.ExportTestDataToolStripMenuItem.Name = "ExportTestDataToolStripMenuItem"
        Me.ExportTestDataToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.ExportTestDataToolStripMenuItem.Text = "Export Test Data"
        '
        'EnvironmentToolStripMenuItem
        '
        Me.EnvironmentToolStripMenuItem.Name = "EnvironmentToolStripMenuItem"
        Me.EnvironmentToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.EnvironmentToolStripMenuItem.Text = "Environment"
        '
        'CredentialsToolStripMenuItem
        '
        Me.CredentialsToolStripMenuItem.Name = "CredentialsToolStripMenuItem"
        Me.CredentialsToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.CredentialsToolStripMenuItem.Text = "Credentials "
        '
        'ImportSeleniumIDEToolStripMenuItem
        '
        Me.ImportSeleniumIDEToolStripMenuItem.Name = "ImportSeleniumIDEToolStripMenuItem"
        Me.ImportSeleniumIDEToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.ImportSeleniumIDEToolStripMenuItem.Text = "Import Selenium IDE"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMLNotepadToolStripMenuItem1, Me.XPathCheckerToolStripMenuItem1})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(59, 24)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'XMLNotepadToolStripMenuItem1
        '
        Me.XMLNotepadToolStripMenuItem1.Name = "XMLNotepadToolStripMenuItem1"
        Me.XMLNotepadToolStripMenuItem1.Size = New System.Drawing.Size(185, 24)
        Me.XMLNotepadToolStripMenuItem1.Text = "XML Notepad"
        '
        'XPathCheckerToolStripMenuItem1
        '
        Me.XPathCheckerToolStripMenuItem1.Name = "XPathCheckerToolStripMenuItem1"
        Me.XPathCheckerToolStripMenuItem1.Size = New System.Drawing.Size(185, 24)
        Me.XPathCheckerToolStripMenuItem1.Text = "XPath Checker"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(54, 24)
        Me.HelpMenu.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(208, 26)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(208, 26)
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(205, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(208, 26)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenProjectSC, Me.NewProjectToolStripMenu, Me.NewTableSC, Me.SaveTableSC, Me.RefreshSC, Me.StopSC, Me.PauseSC, Me.RunSC, Me.ObjectSpySC})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.ToolStrip.Size = New System.Drawing.Size(1284, 69)
        Me.ToolStrip.Stretch = True
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'OpenProjectSC
        '
        Me.OpenProjectSC.BackColor = System.Drawing.Color.Transparent
        Me.OpenProjectSC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenProjectSC.Image = CType(resources.GetObject("OpenProjectSC.Image"), System.Drawing.Image)
        Me.OpenProjectSC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenProjectSC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenProjectSC.Name = "OpenProjectSC"
        Me.OpenProjectSC.Size = New System.Drawing.Size(187, 58)
        Me.OpenProjectSC.Text = "Open Project"
        '
        'NewTableSC
        '
        Me.NewTableSC.BackColor = System.Drawing.Color.Transparent
        Me.NewTableSC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewTableSC.Image = CType(resources.GetObject("NewTableSC.Image"), System.Drawing.Image)
        Me.NewTableSC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewTableSC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewTableSC.Name = "NewTableSC"
        Me.NewTableSC.Size = New System.Drawing.Size(187, 58)
        Me.NewTableSC.Text = "New Table"
        '
        'SaveTableSC
        '
        Me.SaveTableSC.BackColor = System.Drawing.Color.Transparent
        Me.SaveTableSC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveTableSC.Image = CType(resources.GetObject("SaveTableSC.Image"), System.Drawing.Image)
        Me.SaveTableSC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveTableSC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveTableSC.Name = "SaveTableSC"
        Me.SaveTableSC.Size = New System.Drawing.Size(187, 58)
        Me.SaveTableSC.Text = "Save Table"
        '
        'RefreshSC
        '
        Me.RefreshSC.BackColor = System.Drawing.Color.Transparent
        Me.RefreshSC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshSC.Image = CType(resources.GetObject("RefreshSC.Image"), System.Drawing.Image)
        Me.RefreshSC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RefreshSC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshSC.Name = "RefreshSC"
        Me.RefreshSC.Size = New System.Drawing.Size(187, 58)
        Me.RefreshSC.Text = "Refresh Project"
        '
        'StopSC
        '
        Me.StopSC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StopSC.Image = CType(resources.GetObject("StopSC.Image"), System.Drawing.Image)
        Me.StopSC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.StopSC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StopSC.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.StopSC.MergeIndex = 0
        Me.StopSC.Name = "StopSC"
        Me.StopSC.Size = New System.Drawing.Size(97, 59)
        Me.StopSC.Text = "Stop"
        '
        'PauseSC
        '
        Me.PauseSC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PauseSC.Image = My.Resources.Resources.Pause_1
        Me.PauseSC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PauseSC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PauseSC.Name = "PauseSC"
        Me.PauseSC.Size = New System.Drawing.Size(95, 58)
        Me.PauseSC.Text = "Pause/Resume"
        '
        'RunSC
        '
        Me.RunSC.BackColor = System.Drawing.Color.Transparent
        Me.RunSC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RunSC.Image = CType(resources.GetObject("RunSC.Image"), System.Drawing.Image)
        Me.RunSC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RunSC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RunSC.Name = "RunSC"
        Me.RunSC.Size = New System.Drawing.Size(187, 58)
        Me.RunSC.Text = "Run Project"
        '
        'ObjectSpySC
        '
        Me.ObjectSpySC.BackColor = System.Drawing.Color.Transparent
        Me.ObjectSpySC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ObjectSpySC.Image = CType(resources.GetObject("ObjectSpySC.Image"), System.Drawing.Image)
        Me.ObjectSpySC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ObjectSpySC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ObjectSpySC.Name = "ObjectSpySC"
        Me.ObjectSpySC.Size = New System.Drawing.Size(186, 54)
        Me.ObjectSpySC.Text = "Object Spy"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.AllowDrop = True
        Me.SplitContainer2.BackColor = System.Drawing.Color.DodgerBlue
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AllowDrop = True
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.DodgerBlue
        Me.SplitContainer2.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SplitContainer2.Panel1.Controls.Add(Me.tabMain)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.DodgerBlue
        Me.SplitContainer2.Panel2.Controls.Add(Me.rtbMessage)
        Me.SplitContainer2.Panel2MinSize = 3
        Me.SplitContainer2.Size = New System.Drawing.Size(999, 613)
        Me.SplitContainer2.SplitterDistance = 444
        Me.SplitContainer2.SplitterWidth = 2
        Me.SplitContainer2.TabIndex = 0
        '
        'tabMain
        '
        Me.tabMain.AllowDrop = True
        Me.tabMain.ContextMenuStrip = Me.cmsMainTab
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.HotTrack = True
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Drawing.Point(0, 0)
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(999, 444)
        Me.tabMain.TabIndex = 0
        '
        'rtbMessage
        '
        Me.rtbMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbMessage.Location = New System.Drawing.Point(0, 0)
        Me.rtbMessage.Name = "rtbMessage"
        Me.rtbMessage.ReadOnly = True
        Me.rtbMessage.Size = New System.Drawing.Size(999, 167)
        Me.rtbMessage.TabIndex = 0
        Me.rtbMessage.Text = ""
        '
        'tabMenu
        '
        Me.tabMenu.Controls.Add(Me.tabPageProjectExplorer)
        Me.tabMenu.Controls.Add(Me.tabPageLogExplorer)
        Me.tabMenu.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tabMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMenu.Location = New System.Drawing.Point(8, 6)
        Me.tabMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.tabMenu.Name = "tabMenu"
        Me.tabMenu.Padding = New System.Drawing.Point(0, 0)
        Me.tabMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tabMenu.SelectedIndex = 0
        Me.tabMenu.Size = New System.Drawing.Size(267, 601)
        Me.tabMenu.TabIndex = 0
        '
        'tabPageProjectExplorer
        '
        Me.tabPageProjectExplorer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabPageProjectExplorer.Controls.Add(Me.tvwProjectExplorer)
        Me.tabPageProjectExplorer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageProjectExplorer.ForeColor = System.Drawing.Color.Black
        Me.tabPageProjectExplorer.Location = New System.Drawing.Point(4, 22)
        Me.tabPageProjectExplorer.Margin = New System.Windows.Forms.Padding(0)
        Me.tabPageProjectExplorer.Name = "tabPageProjectExplorer"
        Me.tabPageProjectExplorer.Size = New System.Drawing.Size(259, 575)
        Me.tabPageProjectExplorer.TabIndex = 0
        Me.tabPageProjectExplorer.Text = "Project Explorer"
        '
        'tvwProjectExplorer
        '
        Me.tvwProjectExplorer.AllowDrop = True
        Me.tvwProjectExplorer.BackColor = System.Drawing.Color.Honeydew
        Me.tvwProjectExplorer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwProjectExplorer.ContextMenuStrip = Me.cmsProjectExplorer
        Me.tvwProjectExplorer.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tvwProjectExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwProjectExplorer.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwProjectExplorer.HideSelection = False
        Me.tvwProjectExplorer.ImageIndex = 2
        Me.tvwProjectExplorer.ImageList = Me.imgListProjectExplorer
        Me.tvwProjectExplorer.Location = New System.Drawing.Point(0, 0)
        Me.tvwProjectExplorer.Margin = New System.Windows.Forms.Padding(0)
        Me.tvwProjectExplorer.Name = "tvwProjectExplorer"
        Me.tvwProjectExplorer.SelectedImageIndex = 0
        Me.tvwProjectExplorer.ShowLines = False
        Me.tvwProjectExplorer.Size = New System.Drawing.Size(259, 575)
        Me.tvwProjectExplorer.TabIndex = 0
        '
        'tabPageLogExplorer
        '
        Me.tabPageLogExplorer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabPageLogExplorer.Controls.Add(Me.tvwLogExplorer)
        Me.tabPageLogExplorer.Location = New System.Drawing.Point(4, 22)
        Me.tabPageLogExplorer.Margin = New System.Windows.Forms.Padding(4)
        Me.tabPageLogExplorer.Name = "tabPageLogExplorer"
        Me.tabPageLogExplorer.Size = New System.Drawing.Size(259, 575)
        Me.tabPageLogExplorer.TabIndex = 1
        Me.tabPageLogExplorer.Text = "Logs"
        '
        'tvwLogExplorer
        '
        Me.tvwLogExplorer.BackColor = System.Drawing.Color.Lavender
        Me.tvwLogExplorer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwLogExplorer.ContextMenuStrip = Me.cmsLogExplorer
        Me.tvwLogExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwLogExplorer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwLogExplorer.HideSelection = False
        Me.tvwLogExplorer.ImageIndex = 0
        Me.tvwLogExplorer.ImageList = Me.imgListProjectExplorer
        Me.tvwLogExplorer.Location = New System.Drawing.Point(0, 0)
        Me.tvwLogExplorer.Margin = New System.Windows.Forms.Padding(4)
        Me.tvwLogExplorer.Name = "tvwLogExplorer"
        Me.tvwLogExplorer.SelectedImageIndex = 0
        Me.tvwLogExplorer.Size = New System.Drawing.Size(259, 575)
        Me.tvwLogExplorer.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.AllowDrop = True
        Me.SplitContainer1.BackColor = System.Drawing.Color.DodgerBlue
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 93)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AllowDrop = True
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.DodgerBlue
        Me.SplitContainer1.Panel1.Controls.Add(Me.tabMenu)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(8, 6, 8, 6)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.DodgerBlue
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1284, 613)
        Me.SplitContainer1.SplitterDistance = 283
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 9
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'NewProjectToolStripMenu
        '
        Me.NewProjectToolStripMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewProjectToolStripMenu.Image = CType(resources.GetObject("NewProjectToolStripMenu.Image"), System.Drawing.Image)
        Me.NewProjectToolStripMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewProjectToolStripMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewProjectToolStripMenu.Name = "NewProjectToolStripMenu"
        Me.NewProjectToolStripMenu.Size = New System.Drawing.Size(168, 51)
        Me.NewProjectToolStripMenu.Text = "ToolStripButton1"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(168, 51)
        Me.OpenToolStripButton.Text = "Open"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(168, 51)
        Me.NewToolStripButton.Text = "New"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(168, 51)
        Me.SaveToolStripButton.Text = "Save"
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshToolStripButton.Image = CType(resources.GetObject("RefreshToolStripButton.Image"), System.Drawing.Image)
        Me.RefreshToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RefreshToolStripButton.ImageTransparentColor = System.Drawing.Color.Red
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(168, 51)
        Me.RefreshToolStripButton.Text = "ToolStripButton1"
        '
        'RunToolStripButton
        '
        Me.RunToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RunToolStripButton.Image = CType(resources.GetObject("RunToolStripButton.Image"), System.Drawing.Image)
        Me.RunToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RunToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RunToolStripButton.Name = "RunToolStripButton"
        Me.RunToolStripButton.Size = New System.Drawing.Size(168, 51)
        Me.RunToolStripButton.Text = "ToolStripButton1"
        '
        'ImportTestScriptsToolStripMenuItem
        '
        Me.ImportTestScriptsToolStripMenuItem.Name = "ImportTestScriptsToolStripMenuItem"
        Me.ImportTestScriptsToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.ImportTestScriptsToolStripMenuItem.Text = "Import Test Scripts"
        '
        'ImportTestScriptStepsToolStripMenuItem
        '
        Me.ImportTestScriptStepsToolStripMenuItem.Name = "ImportTestScriptStepsToolStripMenuItem"
        Me.ImportTestScriptStepsToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.ImportTestScriptStepsToolStripMenuItem.Text = "Import Test Script Steps"
        '
        'SpiralParent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1284, 706)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "SpiralParent"
        Me.Text = "SpiralTest-AutomationFirst"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.cmsProjectExplorer.ResumeLayout(False)
        Me.cmsLogExplorer.ResumeLayout(False)
        Me.cmsMainTab.ResumeLayout(False)
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.tabMenu.ResumeLayout(False)
        Me.tabPageProjectExplorer.ResumeLayout(False)
        Me.tabPageLogExplorer.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
