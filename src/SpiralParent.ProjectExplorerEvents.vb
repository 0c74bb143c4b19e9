' Handles the parent form's menu items, the project explorer tree and the tab strip's context
' menus, turning tree clicks and label edits into table opens, database renames and tab refreshes.
' A right-click shows the context-menu entries that fit the clicked node's position under one of
' five category nodes (Object Map, Test Script Components, Test Scripts, Batch Scripts, Test Data)
' and the user's role. A double-click opens that node's table in a tab. A rename runs in order:
' Rename turns on label editing, BeforeLabelEdit saves the old name and file path in form fields,
' and AfterLabelEdit reads them to update database rows, call ReflectNewTableName and reopen any
' tab that still shows the old name. The tab commands select each tab before calling CloseTable,
' because CloseTable takes no argument and works on the selected tab.
Imports System.ComponentModel
Imports System.IO
Imports SpiralRunner
Imports HtmlAgilityPack
Imports System.Data.SqlClient
Imports SpiralLibrary

Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form

#Region "Tool Strip Menu Item Click"
    Private Sub ImportStepDescription_Click(sender As Object, e As EventArgs) Handles ImportStepDescription.Click
        Try
            ' Any failure in the dialog, the cast or the import is caught below and shown as an
            ' error message instead of escaping the click handler.
            Dim openDialog As FileDialog = New OpenFileDialog
            openDialog.Title = "Keyword Driven Framework - Select Test Case"
            openDialog.InitialDirectory = GlobalVariables.InstallationPath
            openDialog.Filter = "Spiral files (*.xls)|*.xls|xls files (*.xls)|*.xls"
            ' FilterIndex counts from 1, so this selects the second entry. Both entries match
            ' *.xls, so the files listed are the same either way.
            openDialog.FilterIndex = 2
            ' With RestoreDirectory False, the dialog does not put the process's current directory
            ' back after a file is picked.
            openDialog.RestoreDirectory = False
            If openDialog.ShowDialog() = DialogResult.OK Then
                ' The first control on the selected tab is converted to ucStepTable. If that tab
                ' holds another kind of control, the conversion throws and the Catch shows the
                ' message.
                Dim stepTableInstance As ucStepTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
                stepTableInstance.ImportStepDescription(openDialog.FileName)
            End If
        Catch ex As Exception
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub

    Private Sub RunTimeVariablesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RunTimeVariablesToolStripMenuItem.Click
        ' The form is looked up among the open forms first, so a second RunTimeVariables window is
        ' never created. An existing one is only focused.
        Dim frmAlreadyOpen As Boolean = False
        For Each window As Form In Application.OpenForms
            If TypeOf window Is RunTimeVariables Then
                frmAlreadyOpen = True
                window.Focus()
                Exit For
            End If
        Next
        If Not frmAlreadyOpen Then
            Dim frmGlobalVar As New RunTimeVariables
            ' ShowDialog is modal, so this handler does not return until the user closes the
            ' variables window.
            frmGlobalVar.ShowDialog()
        End If
    End Sub

    Private Sub ProjectPropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProjectPropertiesToolStripMenuItem.Click
        ' Uses the same look-up-then-show pattern as the run-time variables item, here for
        ' ProjectProperties.
        Dim frmAlreadyOpen As Boolean = False
        For Each window As Form In Application.OpenForms
            If TypeOf window Is ProjectProperties Then
                frmAlreadyOpen = True
                window.Focus()
                Exit For
            End If
        Next
        If Not frmAlreadyOpen Then
            Dim frmProjectProperties As New ProjectProperties
            frmProjectProperties.ShowDialog()
        End If
    End Sub


    Private Sub ContentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContentsToolStripMenuItem.Click
        ' Walks the shell's browser windows and closes every one whose location contains the
        ' documentation address. The page then opens once, in a fresh window, through the default
        ' handler.
        Dim shellWindows = New SHDocVw.ShellWindows()
        Dim searchString As String
        Dim webBrowser As SHDocVw.InternetExplorer
        Dim webExists As Boolean
        webExists = False
        searchString = "http://docserver.example:8080/SpiralDocumentation/"
        For Each webBrowser In shellWindows 'Search for Browser with a documentation page opened
            ' Both conditions are joined with And, which does not short-circuit, so LocationURL is
            ' read on every window, including ones whose application name does not match.
            If webBrowser.Application.Name = "Internet Explorer" _
                     And webBrowser.LocationURL.Contains(searchString) Then
                webBrowser.Quit()
                webExists = True
            End If
        Next
        ' Process.Start with an address opens it in the system's default browser. This runs
        ' whether or not a matching window was found and closed above.
        Process.Start("http://docserver.example:8080/SpiralDocumentation/")
        shellWindows = Nothing
        webBrowser = Nothing

    End Sub

    Private Sub IndexToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

#End Region

#Region "Project Explorer Events"

    Private Sub tvwProjectExplorer_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvwProjectExplorer.NodeMouseClick
        tabMain.Visible = True
        ' SelectedNode is tested before it is replaced with the clicked node, so a right-click on
        ' a tree with no current selection changes no menu items.
        If e.Button = MouseButtons.Right And tvwProjectExplorer.SelectedNode IsNot Nothing Then
            tvwProjectExplorer.SelectedNode = e.Node
            ' Only nodes below level 1 get menu changes. Menu items that a branch below does not
            ' touch keep the visibility they were given on the previous right-click.
            If tvwProjectExplorer.SelectedNode.Level > 1 Then
                ' Run and ALM Sync show only where a branch below turns them on.
                cmsRun.Visible = False
                cmsALMSync.Visible = False
                ' Case 1, a category node itself: the only entry shown is the one that adds a
                ' folder under it.
                If tvwProjectExplorer.SelectedNode.Text = "Object Map" Or tvwProjectExplorer.SelectedNode.Text = "Test Script Components" Or tvwProjectExplorer.SelectedNode.Text = "Test Scripts" Or tvwProjectExplorer.SelectedNode.Text = "Batch Scripts" Or tvwProjectExplorer.SelectedNode.Text = "Test Data" Then
                    cmsPEAddNewTable.Visible = False
                    cmsPECopy.Visible = False
                    cmsPEPaste.Visible = False
                    cmsPERename.Visible = False
                    cmsPEDelete.Visible = False
                    cmsPEAddNewFolder.Visible = True
                    cmsPEDeleteFolder.Visible = False
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Object Map" Or tvwProjectExplorer.SelectedNode.Parent.Text = "Test Script Components" Or tvwProjectExplorer.SelectedNode.Parent.Text = "Test Scripts" Or tvwProjectExplorer.SelectedNode.Parent.Text = "Batch Scripts" Or tvwProjectExplorer.SelectedNode.Parent.Text = "Test Data" Then
                    cmsPEAddNewTable.Visible = True
                    cmsPEDelete.Visible = False
                    cmsPECopy.Visible = False
                    cmsPEPaste.Visible = False
                    cmsPERename.Visible = True
                    cmsRun.Visible = False
                    cmsALMSync.Visible = False
                    cmsPEAddNewFolder.Visible = False
                    If GlobalVariables.UserRole.Equals("SuperAdmin") Then
                        cmsPEDeleteFolder.Visible = True
                    Else
                        cmsPEDeleteFolder.Visible = False
                    End If
                    If tvwProjectExplorer.SelectedNode.Parent.Text = "Test Scripts" Then
                        cmsALMSync.Visible = True
                    Else
                        cmsALMSync.Visible = False
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Or tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Script Components" Or tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Or tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Or tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Data" Then
                    cmsPEAddNewTable.Visible = False
                    If GlobalVariables.UserRole.Equals("SuperAdmin") Then
                        cmsPEDelete.Visible = True
                    Else
                        cmsPEDelete.Visible = False
                    End If
                    cmsPECopy.Visible = True
                    cmsPEPaste.Visible = True
                    cmsPERename.Visible = True
                    If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Then
                        cmsRun.Visible = True
                        ' enable ALM in project explorer 
                        cmsALMSync.Visible = True
                    End If
                    If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Then
                        cmsRun.Visible = True
                        cmsALMSync.Visible = False
                    End If
                    cmsPEAddNewFolder.Visible = False
                    cmsPEDeleteFolder.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Component tables are opened as "group\name" because component names are only unique within a
    ''' group. The other types open by name alone. A failed open shows its error.
    ''' </summary>
    Private Sub tvwProjectExplorer_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvwProjectExplorer.NodeMouseDoubleClick
        Try
            ' Only table nodes, whose grandparent is a category, open anything. Category and
            ' folder nodes fall through every test and the double-click does nothing.
            If tvwProjectExplorer.SelectedNode.Level > 1 Then
                If tvwProjectExplorer.SelectedNode.Text <> "Keyword Driven Framework" Then
                    If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Script Components" Then
                        OpenTable(tvwProjectExplorer.SelectedNode.Parent.Text & "\" & tvwProjectExplorer.SelectedNode.Text, TableType.StepTables, "", True)
                    ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Then
                        OpenTable(tvwProjectExplorer.SelectedNode.Text, TableType.SuiteTables, "", True)
                    ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Then
                        OpenTable(tvwProjectExplorer.SelectedNode.Text, TableType.CycleDriverTables, "", True)
                    ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Then
                        OpenTable(tvwProjectExplorer.SelectedNode.Text, TableType.ObjectMap, "", True)
                    ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Data" Then
                        OpenTable(tvwProjectExplorer.SelectedNode.Text, TableType.TestData, "", True)
                    End If
                End If
            End If
        Catch ex As Exception
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub

    Private Sub tvwProjectExplorer_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles tvwProjectExplorer.BeforeLabelEdit
        ' Saves the name and file path as they were before the edit in form fields. AfterLabelEdit
        ' reads strRenamingFilename to find the old database rows and the old tab, because the new
        ' label is all its event arguments carry.
        strRenamingFilename = tvwProjectExplorer.SelectedNode.Text
        If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Then
            ' Object map pages share one ObjectMap.xls per folder, so their path points at the
            ' folder's workbook. Every other type gets a per-table file named after the node.
            strRenamingFilePath = GlobalVariables.ProjectDirectory & "\Object Map\" & tvwProjectExplorer.SelectedNode.Parent.Text & "\ObjectMap.xls"
        Else
            strRenamingFilePath = GlobalVariables.ProjectDirectory & "\" & tvwProjectExplorer.SelectedNode.Parent.Text & "\" & tvwProjectExplorer.SelectedNode.Text & ".xls"
        End If
    End Sub

    Private Sub tvwProjectExplorer_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles tvwProjectExplorer.AfterLabelEdit
        Try

            Dim strTableType As String = String.Empty
            Dim Cancelled As Boolean = False
            ' e.Label is Nothing when the user leaves the edit without changing the text. A blank
            ' or whitespace-only label is refused the same way. Both cases mark the edit
            ' cancelled, which skips every update below.
            If e.Label Is Nothing OrElse e.Label.Trim().Length = 0 Then
                e.CancelEdit = True
                Cancelled = True
            Else
                ' The branches pair up by category: the Parent.Parent test catches a table node
                ' and the Parent test catches a folder node. Four kinds of rename first ask for
                ' confirmation and count references: object pages, test data files, components and
                ' component groups. The others update their row directly.
                If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Then
                    ' Tool ID 3 is passed to both object page lookups as it stands.
                    Dim iToolID As Integer = 3
                    Dim objectPageID As Integer = objUTAF.getObjectPageID(strRenamingFilename, iToolID)
                    Dim referredpages As Integer = objUTAF.getObjectPagesCountwithExistingName(strRenamingFilename, iToolID)
                    Dim message As String = ""
                    Dim title As String
                    title = "Change Confirmation"
                    If referredpages > 0 Then
                        message = ("Current Object Page name has " + referredpages.ToString() + "references in Test Components .Do you want to continue?")
                    Else
                        message = "Do you want to continue?"
                    End If
                    ' DefaultButton2 makes No the default button, so pressing Enter on the
                    ' confirmation leaves the name unchanged.
                    Dim style = MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical
                    Dim response = MsgBox(message, style, title)
                    If response = MsgBoxResult.Yes Then    ' User chose Yes.
                        Dim strupdatePageNameSqlQuery As String
                        ' Single quotes in the new and old names are doubled so they stay inside
                        ' the SQL string literals. The same escaping is used in every update in
                        ' this method.
                        strupdatePageNameSqlQuery = "UPDATE objectpages SET PageName='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & objectPageID & ")"
                        objUTAF.ExecuteSQLQuery(strupdatePageNameSqlQuery)
                        Dim strupdateStepPageSqlQuery As String
                        ' Steps that refer to the page by its old name in BrowserPage are renamed
                        ' too, so those references follow the page's new name.
                        strupdateStepPageSqlQuery = "UPDATE componentsteps SET BrowserPage='" & Replace(e.Label, "'", "''") & "'  where (BrowserPage =" & "'" & Replace(strRenamingFilename, "'", "''") & "' and ProjectID=" & GlobalVariables.ProjectID.ToString() & ")"
                        objUTAF.ExecuteSQLQuery(strupdateStepPageSqlQuery)
                    Else    ' User chose No or dialog box dismissed.
                        Cancelled = True
                        e.CancelEdit = True
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Object Map" Then
                    ' A folder under Object Map is renamed in objectmappath by the ID looked up
                    ' from its old name, without asking for confirmation.
                    Dim objectPathID As Integer = objUTAF.getObjectPathID(strRenamingFilename)
                    Dim strupdateObjectsPathSqlQuery As String
                    strupdateObjectsPathSqlQuery = "UPDATE objectmappath SET Path='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & objectPathID & ")"
                    objUTAF.ExecuteSQLQuery(strupdateObjectsPathSqlQuery)
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Data" Then
                    Dim dataID As Integer = objUTAF.getTestDataFileID(strRenamingFilename)
                    Dim referredFiles As Integer = objUTAF.getTestDataFilesCountwithExistingName(strRenamingFilename)
                    Dim message As String = ""
                    Dim title As String
                    title = "Change Confirmation"
                    If referredFiles > 0 Then
                        message = ("Current Test Data file name has " + referredFiles.ToString() + "references in Test Scripts Steps .Do you want to continue?")
                    Else
                        message = "Do you want to continue?"
                    End If
                    Dim style = MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical
                    Dim response = MsgBox(message, style, title)
                    If response = MsgBoxResult.Yes Then    ' User chose Yes.
                        Dim strupdatedataFilesSqlQuery As String
                        strupdatedataFilesSqlQuery = "UPDATE testdata SET TestDataTableName='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & dataID & ")"
                        objUTAF.ExecuteSQLQuery(strupdatedataFilesSqlQuery)
                        Dim strupdateArgumentSqlQuery As String
                        ' Script steps whose argument equals the old test data name are rewritten
                        ' to the new name, in the column named Aruguments as it stands.
                        strupdateArgumentSqlQuery = "UPDATE scriptsteps SET Aruguments='" & Replace(e.Label, "'", "''") & "'  where (Aruguments =" & "'" & Replace(strRenamingFilename, "'", "''") & "' and ProjectID=" & GlobalVariables.ProjectID.ToString() & ")"
                        objUTAF.ExecuteSQLQuery(strupdateArgumentSqlQuery)
                    Else    ' User chose No or dialog box dismissed.
                        Cancelled = True
                        e.CancelEdit = True
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Test Data" Then
                    Dim dataPathID As Integer = objUTAF.getTestDataPathID(strRenamingFilename)
                    Dim strupdatedatapathSqlQuery As String
                    strupdatedatapathSqlQuery = "UPDATE testdatapath SET Path='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & dataPathID & ")"
                    objUTAF.ExecuteSQLQuery(strupdatedatapathSqlQuery)
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Script Components" Then
                    ' The group ID comes from the parent folder's name, and the component ID is
                    ' looked up inside that group. Component names need to be unique only within a
                    ' group.
                    Dim scriptPathID As Integer = objUTAF.getTestScriptComponentPathID(tvwProjectExplorer.SelectedNode.Parent.Text)
                    Dim scriptID As Integer = objUTAF.getTestScriptComponentID(strRenamingFilename, scriptPathID)
                    Dim scriptGroupName As String
                    scriptGroupName = tvwProjectExplorer.SelectedNode.Parent.Text
                    Dim referredcomponents As Integer = objUTAF.getNoOfTestScriptswithName(strRenamingFilename, scriptGroupName)
                    Dim message As String = ""
                    Dim title As String
                    title = "Change Confirmation"
                    If referredcomponents > 0 Then
                        message = ("Current Component Name has " + referredcomponents.ToString() + "references in Test Scripts Steps .Do you want to continue?")
                    Else
                        message = "Do you want to continue?"
                    End If
                    Dim style = MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical
                    Dim response = MsgBox(message, style, title)
                    If response = MsgBoxResult.Yes Then    ' User chose Yes.
                        Dim strupdateComponentsSqlQuery As String
                        strupdateComponentsSqlQuery = "UPDATE testscriptcomponents SET ComponentName='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & scriptID & " And ComponentID= " & scriptPathID & ")"
                        objUTAF.ExecuteSQLQuery(strupdateComponentsSqlQuery)
                        Dim strupdateStepNameSqlQuery As String
                        ' The step update also filters on ComponentGroupName. For example,
                        ' renaming Login in Group1 leaves steps that call Login in Group2
                        ' untouched.
                        strupdateStepNameSqlQuery = "UPDATE scriptsteps SET StepName='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And StepName=" & "'" & Replace(strRenamingFilename, "'", "''") & "' and ComponentGroupName='" & Replace(scriptGroupName, "'", "''") & "' )"
                        objUTAF.ExecuteSQLQuery(strupdateStepNameSqlQuery)
                    Else    ' User chose No or dialog box dismissed.
                        Cancelled = True
                        e.CancelEdit = True
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Test Script Components" Then
                    Dim scriptPathID As Integer = objUTAF.getTestScriptComponentPathID(strRenamingFilename)
                    Dim referredgroups As Integer = objUTAF.getNoOfTestScriptComponentPath(strRenamingFilename)
                    Dim message As String = ""
                    Dim title As String
                    title = "Change Confirmation"
                    If referredgroups > 0 Then
                        message = ("Current Component Group Name has " + referredgroups.ToString() + "references in Test Scripts Steps .Do you want to continue?")
                    Else
                        message = "Do you want to continue?"
                    End If
                    Dim style = MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical
                    Dim response = MsgBox(message, style, title)
                    If response = MsgBoxResult.Yes Then    ' User chose Yes.
                        Dim strupdatescriptpathSqlQuery As String
                        strupdatescriptpathSqlQuery = "UPDATE testscriptcomponentPath SET Path='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & scriptPathID & ")"
                        objUTAF.ExecuteSQLQuery(strupdatescriptpathSqlQuery)
                        Dim strupdateScriptComponentSqlQuery As String
                        ' Renaming a group rewrites ComponentGroupName on every step of the
                        ' project that used the old group name, so those steps keep pointing at
                        ' the group.
                        strupdateScriptComponentSqlQuery = "UPDATE scriptsteps SET ComponentGroupName='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ComponentGroupName=" & "'" & Replace(strRenamingFilename, "'", "''") & "' )"
                        objUTAF.ExecuteSQLQuery(strupdateScriptComponentSqlQuery)
                    Else    ' User chose No or dialog box dismissed.
                        Cancelled = True
                        e.CancelEdit = True
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Then
                    ' The ID is looked up from the node's Text. Before this event returns, that
                    ' Text still holds the old name.
                    Dim scriptID As Integer = objUTAF.getTestScriptID(tvwProjectExplorer.SelectedNode.Text)
                    Dim strScriptSqlQuery As String
                    strScriptSqlQuery = "UPDATE testscripts SET TestScriptName='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & scriptID & ")"
                    objUTAF.ExecuteSQLQuery(strScriptSqlQuery)
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Test Scripts" Then
                    Dim scriptPathID As Integer = objUTAF.getTestScriptPathID(strRenamingFilename)
                    Dim strscriptpathSqlQuery As String
                    strscriptpathSqlQuery = "UPDATE testscriptpath SET Path='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & scriptPathID & ")"
                    objUTAF.ExecuteSQLQuery(strscriptpathSqlQuery)
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Then
                    Dim batchscriptID As Integer = objUTAF.getBatchScriptID(tvwProjectExplorer.SelectedNode.Text)
                    Dim strbatchScriptSqlQuery As String
                    strbatchScriptSqlQuery = "UPDATE batchscripts SET BatchScriptName='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & batchscriptID & ")"
                    objUTAF.ExecuteSQLQuery(strbatchScriptSqlQuery)
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Batch Scripts" Then
                    Dim batchscriptpathID As Integer = objUTAF.getBatchScriptPathID(strRenamingFilename)
                    Dim strbatchScriptpathSqlQuery As String
                    strbatchScriptpathSqlQuery = "UPDATE batchscriptspath SET Path='" & Replace(e.Label, "'", "''") & "'  where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & batchscriptpathID & ")"
                    objUTAF.ExecuteSQLQuery(strbatchScriptpathSqlQuery)
                End If

                If Not Cancelled Then
                    ' For a folder rename no branch matches, so an empty table type is passed on
                    ' to ReflectNewTableName.
                    If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Script Components" Then
                        strTableType = TableType.StepTables.ToString
                    ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Then
                        strTableType = TableType.SuiteTables.ToString
                    ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Then
                        strTableType = TableType.CycleDriverTables.ToString
                    ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Data" Then
                        strTableType = TableType.TestData.ToString
                    ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Then
                        strTableType = TableType.ObjectMap.ToString
                    End If
                    ' e.Node.Text still holds the old label here, because the tree applies e.Label
                    ' only after this handler returns. ReflectNewTableName therefore receives the
                    ' old name and the new name.
                    ReflectNewTableName(strTableType, e.Node.Text, e.Label, False)
                End If

                If Not Cancelled Then
                    ' A tab still open under the old caption is closed and reopened under the new
                    ' name.
                    ' The loop exits right after RemoveAt, so the index shift caused by the
                    ' removal never reaches a later iteration.
                    For i As Integer = 0 To tabMain.TabPages.Count - 1
                        If tabMain.TabPages.Count > 0 Then
                            If IsSelectedTableTab(tabMain.TabPages(i).Text, strRenamingFilename) Then
                                tabMain.TabPages.RemoveAt(i)
                                ' The tab is reopened with the same table type it had. Object map
                                ' pages also pass their folder name as the third argument.
                                If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Then
                                    OpenTable(e.Label, TableType.ObjectMap, tvwProjectExplorer.SelectedNode.Parent.Text, True)
                                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Script Components" Then
                                    OpenTable(tvwProjectExplorer.SelectedNode.Parent.Text & "\" & e.Label, TableType.StepTables, "", True)
                                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Then
                                    OpenTable(e.Label, TableType.SuiteTables, "", True)
                                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Then
                                    OpenTable(e.Label, TableType.CycleDriverTables, "", True)
                                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Data" Then
                                    OpenTable(e.Label, TableType.TestData, "", True)
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' Shows the exception's stack trace, not its message. Database updates that already
            ' ran before the failure stay in place.
            GlobalFunctions.DisplayMessage("Exception occured while renaming table:" & ex.StackTrace, MessageType.ErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' The caption of the selected table node's tab under the given name. Tab captions use a
    ''' per-type prefix, e.g. a script named Login opens as "ScriptTab\Login". Component captions
    ''' also carry the group folder, e.g. "ScriptComponent\Group1\Login".
    ''' </summary>
    Private Function SelectedTableTabTitle(ByVal strTableName As String) As String
        ' If the grandparent is not one of the five categories, the name is returned with no
        ' prefix.
        Dim strTabViewText As String = strTableName
        If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Then
            strTabViewText = "ObjectMap\" & strTableName
        ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Script Components" Then
            strTabViewText = "ScriptComponent\" & tvwProjectExplorer.SelectedNode.Parent.Text & "\" & strTableName
        ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Then
            strTabViewText = "ScriptTab\" & strTableName
        ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Then
            strTabViewText = "BatchTab\" & strTableName
        ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Data" Then
            strTabViewText = "TestData\" & strTableName
        End If
        Return strTabViewText
    End Function

    ''' <summary>
    ''' Whether a tab caption belongs to the selected table node under the given name: its
    ''' SelectedTableTabTitle, or for a page made with New Table "ObjectMap\<folder>\<name>".
    ''' </summary>
    Private Function IsSelectedTableTab(ByVal strTabText As String, ByVal strTableName As String) As Boolean
        ' Example: an object page Home in folder Web matches a tab captioned "ObjectMap\Home" and
        ' also one captioned "ObjectMap\Web\Home".
        Return strTabText = SelectedTableTabTitle(strTableName) OrElse (tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" AndAlso strTabText = "ObjectMap\" & tvwProjectExplorer.SelectedNode.Parent.Text & "\" & strTableName)
    End Function

    Private Sub cmsPECopy_Click(sender As Object, e As EventArgs) Handles cmsPECopy.Click
        ' Copy and paste hand off to copySelectedTable and pasteSelectedTable. The context menu's
        ' Opening handler enables Paste only while copiedNode is set.
        copySelectedTable()
    End Sub

    Private Sub cmsPEPaste_Click(sender As Object, e As EventArgs) Handles cmsPEPaste.Click
        pasteSelectedTable()
    End Sub

    Private Sub cmsPEDelete_Click(sender As Object, e As EventArgs) Handles cmsPEDelete.Click
        DeleteSelectedTable()
    End Sub

    Private Sub cmsPERename_Click(sender As Object, e As EventArgs) Handles cmsPERename.Click
        ' Label editing is switched on just before BeginEdit. BeginEdit then raises
        ' BeforeLabelEdit, and ending the edit raises AfterLabelEdit.
        tvwProjectExplorer.LabelEdit = True
        tvwProjectExplorer.SelectedNode.BeginEdit()
    End Sub

    Private Sub cmsPEAddNewTable_Click(sender As Object, e As EventArgs) Handles cmsPEAddNewTable.Click
        Dim frmAlreadyOpen As Boolean = False
        ' An already open NewTable form is closed rather than focused, so the form shown next
        ' always starts fresh.
        For Each window As Form In Application.OpenForms
            If TypeOf window Is NewTable Then
                frmAlreadyOpen = True
                window.Close()
                Exit For
            End If
        Next
        Dim addTable As New NewTable(GlobalVariables.ProjectDirectory)
        addTable.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after the dialog returns.
        addTable.Dispose()
    End Sub

    Private Sub cmsPEAddNewFolder_Click(sender As Object, e As EventArgs) Handles cmsPEAddNewFolder.Click
        Dim frmNewFolder As New NewFolder()
        frmNewFolder.ShowDialog()
    End Sub

#End Region

#Region "Context Menu Events"

    Private Sub cmsProjectExplorer_Opening(sender As Object, e As CancelEventArgs) Handles cmsProjectExplorer.Opening
        ' The menu is shown only when the tree has more than one top-level node, and otherwise
        ' hidden.
        If tvwProjectExplorer.Nodes.Count > 1 Then
            cmsProjectExplorer.Visible = True
            ' Paste is enabled only while copiedNode holds a node.
            If copiedNode Is Nothing Then
                cmsPEPaste.Enabled = False
            Else
                cmsPEPaste.Enabled = True
            End If
        Else
            cmsProjectExplorer.Visible = False
        End If
    End Sub

    Private Sub cmsMainTabClose_Click(sender As Object, e As EventArgs) Handles cmsMainTabClose.Click
        CloseTable()
    End Sub

    Private Sub cmsMainTabCloseAll_Click(sender As Object, e As EventArgs) Handles cmsMainTabCloseAll.Click
        CloseAllTabs()
    End Sub

    Sub CloseAllTabs()
        ' Runs from the last index down to 0, so removing a tab never shifts an index that is
        ' still to be visited.
        For i As Integer = tabMain.TabPages.Count - 1 To 0 Step -1
            tabMain.SelectedTab = tabMain.TabPages.Item(i)
            CloseTable()
        Next
    End Sub

    Private Sub cmsMainTabCloseAllButThis_Click(sender As Object, e As EventArgs) Handles cmsMainTabCloseAllButThis.Click
        Dim selectedIndex As Integer = tabMain.SelectedIndex
        ' Closes the tabs to the right of the kept one first, starting from the end. The kept
        ' tab's index stays the same meanwhile.
        For i As Integer = tabMain.TabPages.Count - 1 To selectedIndex + 1 Step -1
            tabMain.SelectedTab = tabMain.TabPages.Item(i)
            CloseTable()
        Next
        ' Closes index 0 once for each tab that was left of the kept one. Example: 5 tabs with
        ' index 2 selected. Indexes 4 and 3 close first, then the tab at index 0 closes twice,
        ' leaving the original third tab. This count relies on CloseTable removing the selected
        ' tab.
        For i As Integer = 0 To selectedIndex - 1
            tabMain.SelectedTab = tabMain.TabPages.Item(0)
            CloseTable()
        Next
    End Sub

#End Region

    Private Sub AddRemoveColumns_Click(sender As Object, e As EventArgs) Handles AddRemoveColumns.Click
        ' The first control on the selected tab is converted to ucTestData. The column editor
        ' opens modeless on that control, so this handler returns right away.
        Dim testDataControl As ucTestData = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
        Dim frmAddRmvTestData As AddColumnsToExistingTable = New AddColumnsToExistingTable(testDataControl)
        frmAddRmvTestData.Show()
    End Sub

    Private Sub cmsCopyRows_Click(sender As Object, e As EventArgs) Handles cmsCopyRows.Click
        CopySelectedRows()
    End Sub

    Private Sub cmsPasteRows_Click(sender As Object, e As EventArgs) Handles cmsPasteRows.Click
        PasteSelectedRows()
    End Sub

    Private Sub cmsAboveSelectedRow_Click(sender As Object, e As EventArgs) Handles cmsAboveSelectedRow.Click
        ' Inserts a row above the current selection. The "Above" argument selects the position.
        InsertRow("Above")
    End Sub


End Class
