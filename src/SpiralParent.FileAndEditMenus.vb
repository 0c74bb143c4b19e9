' Implements the main window's startup and its File and Edit menu and toolbar handlers for
' opening, creating, saving and closing projects and tables, and for copying, pasting and deleting
' rows. Row commands find the table control hosted in the selected tab by its type name and call
' that control's own methods. The copied rows and their control type are kept in shared fields
' between a copy and a later paste. Closing and exiting go through the close-all-tabs handler and
' proceed only when no tab is left open.
Imports SpiralLibrary

Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form

    Public WithEvents RunSC As System.Windows.Forms.ToolStripButton
    Public WithEvents StopSC As System.Windows.Forms.ToolStripButton
    Public WithEvents PauseSC As System.Windows.Forms.ToolStripButton
    Public refreshedTableType As String = String.Empty
    Public CanReflectChange As Boolean = True

    Dim objUTAF As New SpiralDatabase
    Dim sObjectRename = ""
    ''' <summary>
    ''' Comma-separated list of five item type names; splitting it on commas gives five entries.
    ''' </summary>
    Dim TestItemTypes As String = "Object Map,Test Data,Test Script Components,Test Scripts,Batch Scripts"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs once when the form loads: creates the results folder, derives the installation path,
    ''' sets SIKULI_HOME, greets the user, stores the user name, disables project-only settings,
    ''' registers the automation tool tables and finally checks the application version.
    ''' </summary>
    Private Sub SpiralParent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ProjectToolStripMenuItem.Enabled = False

        'set result directory 
        UtilFunctions.CreateDirectory("F:\\Resources\\Results\\")

        'set installation path
        Dim sInstallationPath As String = AppDomain.CurrentDomain.SetupInformation.ApplicationBase().ToString
        ' The checks are case-sensitive and tried in order, and only the first match applies; if
        ' no pattern matches, InstallationPath keeps whatever value it already had.
        If sInstallationPath.Contains("SpiralProject\SpiralProject\") Then
            ' Everything from the repeated project folder onward is replaced, e.g.
            ' "C:\Work\SpiralProject\SpiralProject\bin\Debug\" becomes "C:\Work\Universal Test
            ' Automation Framework\".
            GlobalVariables.InstallationPath = sInstallationPath.Substring(0, sInstallationPath.IndexOf("SpiralProject\SpiralProject\")) & "Universal Test Automation Framework\"
        ElseIf sInstallationPath.Contains("\Bin\") Then
            ' Only the last "\Bin" folder is taken out. "D:\App\Bin\" becomes "D:\App\".
            GlobalVariables.InstallationPath = sInstallationPath.Remove(sInstallationPath.LastIndexOf("\Bin\"), 4)
        ElseIf sInstallationPath.Contains("\bin\") Then
            ' Removing 4 characters drops "\bin" and keeps the slash after it, so "D:\App\bin\"
            ' becomes "D:\App\".
            GlobalVariables.InstallationPath = sInstallationPath.Remove(sInstallationPath.LastIndexOf("\bin\"), 4)
        End If

        'Set sikuli environment variable

        Environment.SetEnvironmentVariable("SIKULI_HOME", sInstallationPath & "\Sikuli")

        GlobalFunctions.DisplayMessage("Welcome to Spiral Test : " & System.Environment.UserName, MessageType.None)

        ' Stored in the global test data under the key "CurrentUserName".
        GlobalVariables.GlobalTestDataAddUpdate("CurrentUserName", System.Environment.UserName)

        'set minimum height for toolstrip
        ToolStrip.Height = 30

        'Disable project specific settings
        DisableProjectSpecificSettings()

        '----- Stores automation tool value and ID --------
        Dim dictAutomationTools As New Dictionary(Of Integer, String)
        ' ID 1 is the only tool registered; the second dictionary uses the same ID for the
        ' upper-case name, so both tables must be kept in step when adding tools.
        dictAutomationTools.Add(1, "Selenium")

        Dim dictAutomationToolsFullName As New Dictionary(Of Integer, String)

        dictAutomationToolsFullName.Add(1, "SELENIUM")

        GlobalVariables.AutomationToolsFullName = dictAutomationToolsFullName
        GlobalVariables.AutomationTools = dictAutomationTools

        ' Called last, so the version check runs after all global settings above are in place.
        CheckApplicationVersion(sender, e)

    End Sub
    ''' <summary>
    ''' Opening is refused while any tab is open, so tables from two projects never share the tab
    ''' control. Any exception while showing the form is caught and ignored.
    ''' </summary>
    Private Sub OpenProject(sender As Object, e As EventArgs) Handles OpenProjectSC.Click, OpenToolStripMenuItem.Click, OpenToolStripButton.Click
        Try
            If tabMain.TabPages.Count > 0 Then
                MsgBox("Please close all tabs from current project.", MsgBoxStyle.Information)
            Else
                ' Shown modelessly through the default form instance, so this handler returns at
                ' once.
                frmOpenProject.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub NewProjectToolStripMenu_Click(sender As Object, e As EventArgs) Handles NewProjectToolStripMenu.Click
        Dim objNewProject As New NewProject
        ' Modal; the handler waits until the dialog closes.
        objNewProject.ShowDialog()
    End Sub
    ''' <summary>
    ''' Allows only one NewTable form at a time: an open one is focused instead of creating a
    ''' second.
    ''' </summary>
    Private Sub NewTable_Click(sender As Object, e As EventArgs) Handles NewToolStripButton.Click, NewTableSC.Click
        Dim blnAlreadyOpen As Boolean = False
        For Each openForm As Form In Application.OpenForms()
            If TypeOf openForm Is NewTable Then
                blnAlreadyOpen = True
                openForm.Focus()
                Exit For
            End If
        Next
        If Not blnAlreadyOpen Then
            Dim nt As New NewTable(GlobalVariables.ProjectDirectory)
            nt.ShowDialog()
            ' A form shown with ShowDialog is not disposed when closed, so it is disposed here
            ' explicitly.
            nt.Dispose()
        End If
    End Sub

    Private Sub SaveToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click, SaveTableSC.Click
        SaveTable()
    End Sub


    Private Sub RefreshSC_Click(sender As Object, e As EventArgs) Handles RefreshSC.Click
        ' The project tree is refreshed before the log tree.
        GlobalFunctions.RefreshProject()
        GlobalFunctions.RefreshLogs()
    End Sub

    Private Sub RunSC_Click(sender As Object, e As EventArgs) Handles RunSC.Click
        ' Passes the stored credentials, two empty strings and this window to the run options
        ' dialog, shown modally.
        Dim Runtest As New RunOptionFrm(UserName, Password, "", "", Me)
        Runtest.ShowDialog()
    End Sub
    Private Sub NewTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewTableToolStripMenuItem.Click
        NewTable_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Closes all tabs first; the tree views are cleared and project settings disabled only if
    ''' every tab actually closed. If any tab is still open, the project stays loaded.
    ''' </summary>
    Public Sub CloseProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseProjectToolStripMenuItem.Click
        cmsMainTabCloseAll_Click(sender, e)
        If tabMain.TabPages.Count = 0 Then
            tvwProjectExplorer.Nodes.Clear()
            tvwLogExplorer.Nodes.Clear()
            DisableProjectSpecificSettings()
            GlobalFunctions.DisplayMessage("Thank you for using Spiral Test.", MessageType.None)
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        SaveTable()
    End Sub

    Private Sub SaveAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAllToolStripMenuItem.Click
        ' With three tabs the loop visits 2, 1, 0; with no tabs the start is -1 and the loop body
        ' never runs.
        Dim tabMainPageCount As Integer = tabMain.TabPages.Count - 1
        For i = tabMainPageCount To 0 Step -1
            ' SaveTable takes no argument, so each tab is made the selected one before it is
            ' saved.
            tabMain.SelectedTab = tabMain.TabPages(i)
            SaveTable()
        Next
    End Sub

    ''' <summary>
    ''' Exits only when closing the project left no tabs open. Otherwise the window stays up.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        CloseProjectToolStripMenuItem_Click(sender, e)
        If tabMain.TabPages.Count = 0 Then
            Me.Close()
        End If
    End Sub
    Private Sub CopyRows_Click(sender As Object, e As EventArgs) Handles CopyRows.Click
        CopySelectedRows()
    End Sub
    ''' <summary>
    ''' Reads the first control of the selected tab and calls GetSelectedRows on it when its type
    ''' name is one of the five table controls. The type name is recorded even for other controls,
    ''' in which case rowCollection keeps its earlier contents. With no tabs, only a message is
    ''' shown.
    ''' </summary>
    Private Sub CopySelectedRows()
        If tabMain.TabCount > 0 Then
            Dim formType As Type = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0).GetType()
            ' Recorded so that a paste is allowed only into a control of the same type.
            rowCollectionType = formType.Name
            If formType.Name = "ucStepTable" Then
                Dim frm As ucStepTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucStepTable)
                rowCollection = frm.GetSelectedRows()
            ElseIf formType.Name = "ucSuiteTable" Then
                Dim frm As ucSuiteTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucSuiteTable)
                rowCollection = frm.GetSelectedRows()
            ElseIf formType.Name = "ucCycleDriverTable" Then
                Dim frm As ucCycleDriverTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucCycleDriverTable)
                rowCollection = frm.GetSelectedRows()
            ElseIf formType.Name = "ucTestData" Then
                Dim frm As ucTestData = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucTestData)
                rowCollection = frm.GetSelectedRows()
            ElseIf formType.Name = "ucObjectMap" Then
                Dim frm As ucObjectMap = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucObjectMap)
                rowCollection = frm.GetSelectedRows()
            End If
        Else
            MessageBox.Show("No rows are selected to copy.")
        End If
    End Sub

    Private Sub PasteRows_Click(sender As Object, e As EventArgs) Handles PasteRows.Click
        PasteSelectedRows()
    End Sub
    ''' <summary>
    ''' Inserts the rows from the last copy into the selected tab's control, but only when its type
    ''' name equals the recorded copy type. A mismatch or an empty tab control shows a message and
    ''' changes nothing.
    ''' </summary>
    Private Sub PasteSelectedRows()
        If tabMain.TabCount > 0 Then

            Dim formType As Type = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0).GetType()
            If rowCollectionType = formType.Name Then

                If formType.Name = "ucStepTable" Then
                    Dim frm As ucStepTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucStepTable)
                    frm.InsertSelectedRows(rowCollection)
                ElseIf formType.Name = "ucSuiteTable" Then
                    Dim frm As ucSuiteTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucSuiteTable)
                    frm.InsertSelectedRows(rowCollection)
                ElseIf formType.Name = "ucCycleDriverTable" Then
                    Dim frm As ucCycleDriverTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucCycleDriverTable)
                    frm.InsertSelectedRows(rowCollection)
                ElseIf formType.Name = "ucTestData" Then
                    Dim frm As ucTestData = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucTestData)
                    frm.InsertSelectedRows(rowCollection)
                ElseIf formType.Name = "ucObjectMap" Then
                    Dim frm As ucObjectMap = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucObjectMap)
                    frm.InsertSelectedRows(rowCollection)
                End If
            Else
                MessageBox.Show("Todo: Row types do not match")
            End If
        Else
            MessageBox.Show("No rows are copied to paste.")
        End If
    End Sub

    Private Sub DeleteRows_Click(sender As Object, e As EventArgs) Handles DeleteRows.Click
        DeleteSelectedRows()
    End Sub
    ''' <summary>
    ''' Dispatches on the selected tab's first control type and lets that control delete its own
    ''' selected rows. Other control types are ignored, and with no tabs a message is shown.
    ''' </summary>
    Private Sub DeleteSelectedRows()
        If tabMain.TabCount > 0 Then
            Dim formType As Type = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0).GetType()
            If formType.Name = "ucStepTable" Then
                Dim frm As ucStepTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucStepTable)
                frm.DeleteSelectedRows()
            ElseIf formType.Name = "ucSuiteTable" Then
                Dim frm As ucSuiteTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucSuiteTable)
                frm.DeleteSelectedRows()
            ElseIf formType.Name = "ucCycleDriverTable" Then
                Dim frm As ucCycleDriverTable = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucCycleDriverTable)
                frm.DeleteSelectedRows()
            ElseIf formType.Name = "ucTestData" Then
                Dim frm As ucTestData = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucTestData)
                frm.DeleteSelectedRows()
            ElseIf formType.Name = "ucObjectMap" Then
                Dim frm As ucObjectMap = DirectCast(tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0), ucObjectMap)
                frm.DeleteSelectedRows()
            End If
        Else
            MessageBox.Show("No rows are selected to delete.")
        End If
    End Sub

    Private Sub CopyTable_Click(sender As Object, e As EventArgs) Handles CopyTable.Click
        copySelectedTable()
    End Sub
    ''' <summary>
    ''' Keeps a reference to the selected project tree node for the later paste; it is Nothing when
    ''' no node is selected.
    ''' </summary>
    Private Sub copySelectedTable()
        copiedNode = tvwProjectExplorer.SelectedNode
    End Sub

    ''' <summary>
    ''' Delegates to pasteSelectedTable, which uses the node saved by the table copy command.
    ''' </summary>
    Private Sub PasteTable_Click(sender As Object, e As EventArgs) Handles PasteTable.Click
        pasteSelectedTable()
    End Sub

End Class
