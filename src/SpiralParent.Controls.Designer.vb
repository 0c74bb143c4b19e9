Partial Class SpiralParent
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmsRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsProjectExplorer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsPECopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPEPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPEDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPERename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportStepDescription As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsCommentRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsUnCommentRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsInsertNewRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsAboveSelectedRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBelowSelectedRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsLogExplorer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmLogDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPEAddNewTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRemoveColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImportTestData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPEAddNewFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents rtbMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents tabMenu As System.Windows.Forms.TabControl
    Friend WithEvents tabPageProjectExplorer As System.Windows.Forms.TabPage
    Friend WithEvents tvwProjectExplorer As System.Windows.Forms.TreeView
    Friend WithEvents tabPageLogExplorer As System.Windows.Forms.TabPage
    Friend WithEvents tvwLogExplorer As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ExportTestStepDescriptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ALMSyncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutomationProjectSyncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObjectSpyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObjectSpySC As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsPEDeleteFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportTestDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasswordEncoderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents SearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyColumnHeader As ToolStripMenuItem

    Friend WithEvents cmsRun As ToolStripMenuItem
    Friend WithEvents BreakPointToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmsInsertBreakpoint As ToolStripMenuItem
    Friend WithEvents cmsRemoveBreakpoint As ToolStripMenuItem
    Friend WithEvents cmsRemoveAllBreakpoints As ToolStripMenuItem
End Class
