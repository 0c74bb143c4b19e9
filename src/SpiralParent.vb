' Declares a Windows Forms main window with a menu strip, a toolbar, a tab context menu, a status
' label and a tooltip, each held in a WithEvents field so handler methods can attach to them
' through Handles clauses. Alongside these controls sit private fields that can carry state from
' one event handler to the next. They include a selected-row collection with a string type tag, a
' publicly exposed tree node, a name and path pair, two script strings, and a user name with a
' password.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each of these fields is WithEvents, assigning a new object to one moves any
    ''' Handles-bound handlers from the old object to the new one. Assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ContentsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents ToolStripStatusLabel As ToolStripStatusLabel
    Friend WithEvents NewToolStripButton As ToolStripButton
    Friend WithEvents OpenToolStripButton As ToolStripButton
    Friend WithEvents SaveToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FileMenu As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditMenu As ToolStripMenuItem
    Friend WithEvents CloseProjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditRows As ToolStripMenuItem
    Friend WithEvents EditTable As ToolStripMenuItem
    Friend WithEvents CopyTable As ToolStripMenuItem
    Friend WithEvents PasteTable As ToolStripMenuItem
    Friend WithEvents DeleteTable As ToolStripMenuItem
    Friend WithEvents CopyRows As ToolStripMenuItem
    Friend WithEvents PasteRows As ToolStripMenuItem
    Friend WithEvents DeleteRows As ToolStripMenuItem
    Friend WithEvents RenameTable As ToolStripMenuItem
    Friend WithEvents RefreshProjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents RunTimeVariablesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProjectPropertiesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewProjectToolStripMenu As ToolStripButton
    Friend WithEvents RefreshToolStripButton As ToolStripButton
    Friend WithEvents RunToolStripButton As ToolStripButton
    Friend WithEvents NewTableToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuStrip As MenuStrip
    Friend WithEvents ToolStrip As ToolStrip
    Friend WithEvents OpenProjectSC As ToolStripButton
    Friend WithEvents NewTableSC As ToolStripButton
    Friend WithEvents SaveTableSC As ToolStripButton
    Friend WithEvents RefreshSC As ToolStripButton
    ''' <summary>
    ''' The three cmsMainTabClose items have names that suggest they belong to this strip. The
    ''' DataGridView row actions declared next use the same cms prefix.
    ''' </summary>
    Friend WithEvents cmsMainTab As ContextMenuStrip
    Friend WithEvents cmsMainTabClose As ToolStripMenuItem
    Friend WithEvents cmsMainTabCloseAll As ToolStripMenuItem
    Friend WithEvents cmsMainTabCloseAllButThis As ToolStripMenuItem
    Friend WithEvents cmsCopyRows As ToolStripMenuItem
    Friend WithEvents cmsPasteRows As ToolStripMenuItem
    Friend WithEvents cmsDeleteRows As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents XMLNotepadToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents XPathCheckerToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents EnvironmentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CredentialsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmsALMSync As ToolStripMenuItem
    Friend WithEvents ImportSeleniumIDEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditObjectName As ToolStripMenuItem
    Friend WithEvents ImportTestScriptsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportTestScriptStepsToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Holds a DataGridViewSelectedRowCollection and is paired with the string tag on the next
    ''' line. Both fields are Nothing until code assigns them, so readers must check for Nothing
    ''' first.
    ''' </summary>
    Private rowCollection As DataGridViewSelectedRowCollection
    Private rowCollectionType As String
    ''' <summary>
    ''' This field is Public, unlike its neighbours, so code outside the form can read or replace
    ''' the stored TreeNode directly.
    ''' </summary>
    Public copiedNode As TreeNode
    ''' <summary>
    ''' The file name and the file path are stored as two separate strings, so code that changes one
    ''' must keep the other consistent.
    ''' </summary>
    Private strRenamingFilename As String
    Private strRenamingFilePath As String
    ''' <summary>
    ''' The second string's name marks it as an earlier value of the first. Code comparing the two
    ''' should treat Nothing as distinct from an empty string.
    ''' </summary>
    Private SAutoTestScript As String
    Private SAutoTestScriptbefore As String
    ''' <summary>
    ''' Both credential fields are plain Strings and stay Nothing until code assigns them.
    ''' </summary>
    Private UserName As String
    Private Password As String

End Class
