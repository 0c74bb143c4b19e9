' Keeps the open table tabs, the project tree and the project's menus in step with the tables each
' tab edits, and generates Java and XML output from project data. Most editing commands act on the
' selected tab. They look at the type name of its first control and pass the call to the matching
' user control; tab types they don't know are passed over. Open tabs are found by comparing tab
' text with a folder-prefixed table name. RefreshTable splits that name to decide which table type
' to reopen. The form-level flag refreshedTableType is shared by RefreshTable and the tree search
' that fills it.
Imports System.Drawing.Printing
Imports SpiralLibrary
Imports SpiralALM
Imports System.IO

Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the whole tree under tNode. Under every node whose text equals affectedTable, each
    ''' child table's .xls file is rewritten through ChangeCellValue, and that table's tab is
    ''' refreshed. CanReflectChange is passed into each call and replaced by its result, so the flag
    ''' carries from one file to the next. Recursion continues into every child, matching ones
    ''' included, so folders with the same name at any depth are all handled.
    ''' </summary>
    Private Sub FindRecursive(ByVal affectedTable As String, ByVal tNode As TreeNode, ByVal cellPosition As Integer, ByVal OldValue As String, ByVal NewValue As String, ByVal IsTableDeleted As Boolean)
        Dim objTreeNode As TreeNode
        Dim objTableNode As TreeNode
        For Each objTreeNode In tNode.Nodes
            If objTreeNode.Text = affectedTable Then
                For Each objTableNode In objTreeNode.Nodes
                    Dim objSpiralExcel As New SpiralLibrary.SpiralExcel
                    CanReflectChange = objSpiralExcel.ChangeCellValue(GlobalVariables.ProjectDirectory & "\" & affectedTable & "\" & objTableNode.Text & ".xls", cellPosition, OldValue, NewValue, IsTableDeleted, CanReflectChange)
                    Dim strTableName As String = String.Empty
                    ' Builds the tab name RefreshTable expects. For example, table "Login" under
                    ' "Test Data" becomes "TestData\Login". An Object Map table keeps its bare
                    ' name, which sends it to RefreshTable's single-part branch. A folder name not
                    ' listed here leaves the name empty, and then only a tab with empty text would
                    ' match.
                    Select Case affectedTable.Trim
                        Case "Test Data"
                            strTableName = "TestData\" & objTableNode.Text

                        Case "Test Script Components"
                            strTableName = "StepTab\" & objTableNode.Text

                        Case "Test Scripts"
                            strTableName = "SuiteTab\" & objTableNode.Text

                        Case "Batch Scripts"
                            strTableName = "CycleTab\" & objTableNode.Text

                        Case "Object Map"
                            strTableName = objTableNode.Text
                    End Select
                    RefreshTableIfOpen(strTableName)
                Next
            End If
            FindRecursive(affectedTable, objTreeNode, cellPosition, OldValue, NewValue, IsTableDeleted)
        Next
    End Sub

    Private Sub RefreshTableIfOpen(ByVal tableName As String)
        Dim intPageCount As Integer
        ' Checks every tab, so a table whose name appears on more than one tab is refreshed once
        ' for each of them.
        For intPageCount = 0 To tabMain.TabPages.Count - 1
            If tabMain.TabPages.Item(intPageCount).Text = tableName Then
                RefreshTable(tableName)
            End If
        Next
    End Sub

    Private Sub GetTableType(ByVal tableName As String)
        Dim tvNodeCollection As TreeNodeCollection
        tvNodeCollection = tvwProjectExplorer.Nodes
        For Each tNode As TreeNode In tvNodeCollection
            Me.TraverseRecursive(tNode, tableName)
        Next
    End Sub

    ''' <summary>
    ''' Stops the search once refreshedTableType is no longer empty. The caller must clear it first,
    ''' or nothing is found. Exit For ends only the current level. The enclosing levels keep
    ''' looping, but each further call returns at once because the flag is now set.
    ''' </summary>
    Private Sub TraverseRecursive(ByVal tNode As TreeNode, ByVal tableName As String)
        If refreshedTableType = String.Empty Then
            For Each cNode As TreeNode In tNode.Nodes
                If cNode.Text = tableName Then
                    ' The type is the text of the matching node's direct parent. The first match
                    ' in depth-first order wins.
                    refreshedTableType = cNode.Parent.Text
                    Exit For
                End If
                Me.TraverseRecursive(cNode, tableName)
            Next
        End If
    End Sub

    Public Sub AddNewTab(ByVal tableName As String)
        Dim objTabPage As New TabPage(tableName)
        objTabPage.AutoScroll = True
        Me.tabMain.TabPages.Add(objTabPage)
        Me.tabMain.Refresh()
        ' The new page is always last, so selecting Count - 1 shows it.
        Me.tabMain.SelectedIndex = Me.tabMain.TabPages.Count - 1
    End Sub

    Private Sub HighLightNode(ByVal strTableName As String, ByVal strTableType As String)
        Dim NodeList() As TreeNode
        ' Find with True searches every level and matches on the node's Name key, not its Text.
        NodeList = tvwProjectExplorer.Nodes.Find(strTableName, True)
        Dim i As Integer
        For i = 0 To NodeList.Length - 1
            ' Both sides of Or are evaluated, so each node found must sit at least two levels deep
            ' for Parent.Parent to exist. A node whose parent or grandparent has the given text is
            ' selected; only the first such node is used.
            If NodeList(i).Parent.Text = strTableType Or NodeList(i).Parent.Parent.Text = strTableType Then
                tvwProjectExplorer.SelectedNode = NodeList(i)
                Me.tvwProjectExplorer.Focus()
                tvwProjectExplorer.SelectedNode.Expand()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub InsertRow(ByVal strPosition As String)
        Dim controlType As Type
        ' Needs a selected tab that holds at least one control. A control type not listed below is
        ' left untouched.
        controlType = Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0).GetType
        If controlType.Name = "ucStepTable" Then
            Dim objStepTable As SpiralManualTest.ucStepTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucStepTable)
            objStepTable.InsertNewRow(strPosition)
        ElseIf controlType.Name = "ucSuiteTable" Then
            Dim objSuiteTable As SpiralManualTest.ucSuiteTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucSuiteTable)
            objSuiteTable.InsertNewRow(strPosition)
        ElseIf controlType.Name = "ucCycleDriverTable" Then
            Dim objCDTable As SpiralManualTest.ucCycleDriverTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucCycleDriverTable)
            objCDTable.InsertNewRow(strPosition)
        ElseIf controlType.Name = "ucTestData" Then
            Dim objTestData As SpiralManualTest.ucTestData = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucTestData)
            objTestData.InsertNewRow(strPosition)
        ElseIf controlType.Name = "ucObjectMap" Then
            Dim objObjectMap As SpiralManualTest.ucObjectMap = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucObjectMap)
            objObjectMap.InsertNewRow(strPosition)
        End If
    End Sub

    Private Sub RefreshTable(ByVal tableName As String)
        Dim strFolderType As String
        Dim strTableNames() As String
        ' While the table is reopened, the flag is set to something other than empty, so any
        ' TraverseRecursive call made meanwhile does nothing. It is cleared again at the end.
        refreshedTableType = "Something"
        ' The first part of the name picks the table type. For example, "TestData\Login" opens
        ' "Login" as test data. "ScriptComponent\Folder\Step" opens "Folder\Step" as a step table.
        strTableNames = tableName.Split("\")
        If strTableNames.Length > 1 Then
            strFolderType = strTableNames(0)
            Select Case strFolderType
                Case "TestData"
                    OpenTable(strTableNames(1), TableType.TestData, "", True)
                Case "StepTab"
                    OpenTable(strTableNames(1) & strTableNames(2), TableType.StepTables, "", True)
                Case "ScriptComponent"
                    OpenTable(strTableNames(1) & "\" & strTableNames(2), TableType.StepTables, "", True)
                Case "SuiteTab", "ScriptTab"
                    OpenTable(strTableNames(1), TableType.SuiteTables, "", True)
                Case "CycleTab", "BatchTab"
                    OpenTable(strTableNames(1), TableType.CycleDriverTables, "", True)
                Case "ObjectMap"
                    ' Keeps everything after the first backslash, so "ObjectMap\Web\Home" opens
                    ' "Web\Home".
                    OpenTable(tableName.Substring(tableName.IndexOf("\") + 1), TableType.ObjectMap, GlobalVariables.TestingTool, True)
            End Select
        Else
            ' A name with no backslash is treated as an object map table opened for the current
            ' testing tool. A two-part name with an unlisted prefix opens nothing.
            OpenTable(strTableNames(0), TableType.ObjectMap, GlobalVariables.TestingTool, True)
        End If
        refreshedTableType = String.Empty
    End Sub

    Public Sub SaveTable()

        ' Does nothing when no tab is open. Only the step table is given the tab text when it
        ' saves; the other table types save without it.
        If tabMain.TabPages.Count > 0 Then
            Dim controlType As Type
            controlType = Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0).GetType
            If controlType.Name = "ucStepTable" Then
                Dim objStepTable As SpiralManualTest.ucStepTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucStepTable)
                objStepTable.SaveTable(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Text)
            ElseIf controlType.Name = "ucSuiteTable" Then
                Dim objSuiteTable As SpiralManualTest.ucSuiteTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucSuiteTable)
                objSuiteTable.SaveTable()
            ElseIf controlType.Name = "ucCycleDriverTable" Then
                Dim objCDTable As SpiralManualTest.ucCycleDriverTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucCycleDriverTable)
                objCDTable.SaveTable()
            ElseIf controlType.Name = "ucTestData" Then
                Dim objTestData As SpiralManualTest.ucTestData = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucTestData)
                objTestData.SaveTable()
            ElseIf controlType.Name = "ucObjectMap" Then
                Dim objObjectMap As SpiralManualTest.ucObjectMap = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucObjectMap)
                objObjectMap.SaveTable()
            End If
        End If
    End Sub

    Public Sub SaveObjectInfo(ByVal objResult As DataTable)
        ' The table is wrapped in a new DataSet because the object map grid is filled from a
        ' DataSet. DataSet.Tables.Add throws ArgumentException if objResult already belongs to
        ' another DataSet. When the selected tab is not an object map, the data is dropped.
        Me.Focus()
        Dim dsObjectInfo As New DataSet
        dsObjectInfo.Tables.Add(objResult)
        If tabMain.TabPages.Count > 0 Then
            Dim controlType As Type
            controlType = Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0).GetType
            If controlType.Name = "ucObjectMap" Then
                Dim objObjectMap As SpiralManualTest.ucObjectMap = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucObjectMap)
                objObjectMap.PopulateGridviewObjectInfo(dsObjectInfo)
            End If
        End If
    End Sub
    Public Sub CloseTable()
        Dim bCanContinue As Boolean = True
        ' Yes saves and then closes, and No closes without saving. Cancel, which is also what
        ' closing the dialog returns, keeps the tab open. Callers such as the FormClosing handler
        ' detect Cancel because the tab count does not drop.
        If HasChanged() Then
            Dim Result As Windows.Forms.DialogResult = MessageBox.Show("Save " & tabMain.SelectedTab.Text & " before closing?", "Save " & tabMain.SelectedTab.Text, MessageBoxButtons.YesNoCancel)
            If Result = Windows.Forms.DialogResult.Yes Then
                SaveTable()
                bCanContinue = True
            ElseIf Result = Windows.Forms.DialogResult.No Then
                bCanContinue = True
            ElseIf Result = Windows.Forms.DialogResult.Cancel Then
                bCanContinue = False
            End If
        Else
            bCanContinue = True
        End If
        If bCanContinue = True Then
            Dim nIndex As Integer = Me.tabMain.SelectedIndex
            RemoveTab(nIndex)
        End If
    End Sub

    ''' <summary>Removes a tab. When it is the selected one, the tab to its left is selected first,
    ''' or the next one when it is the first tab: Mono shows no page for a selection it makes itself.</summary>
    Private Sub RemoveTab(ByVal nIndex As Integer)
        If Me.tabMain.SelectedIndex = nIndex Then
            ' With three tabs and index 0 selected, index 1 is selected before 0 is removed. With
            ' a single tab, Math.Min(1, 0) gives 0, so the selection stays on the tab being
            ' removed.
            Me.tabMain.SelectedIndex = If(nIndex > 0, nIndex - 1, Math.Min(1, Me.tabMain.TabPages.Count - 1))
        End If
        Me.tabMain.TabPages.RemoveAt(nIndex)
    End Sub

    Private Function HasChanged() As Boolean
        Dim controlType As Type
        controlType = Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0).GetType
        If controlType.Name = "ucStepTable" Then
            Dim objStepTable As SpiralManualTest.ucStepTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucStepTable)
            Return objStepTable.HasValueChanged
        ElseIf controlType.Name = "ucSuiteTable" Then
            Dim objSuiteTable As SpiralManualTest.ucSuiteTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucSuiteTable)
            Return objSuiteTable.HasValueChanged
        ElseIf controlType.Name = "ucCycleDriverTable" Then
            Dim objCDTable As SpiralManualTest.ucCycleDriverTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucCycleDriverTable)
            Return objCDTable.HasValueChanged
        ElseIf controlType.Name = "ucTestData" Then
            Dim objTestData As SpiralManualTest.ucTestData = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucTestData)
            Return objTestData.HasValueChanged
        ElseIf controlType.Name = "ucObjectMap" Then
            Dim objObjectMap As SpiralManualTest.ucObjectMap = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucObjectMap)
            Return objObjectMap.HasValueChanged
        End If
        ' Tab types not listed above report no changes, so CloseTable closes them without a
        ' prompt.
        Return False
    End Function

    ''' <summary>
    ''' Turns on only these items. The Stop, Pause and Object Spy buttons and the project explorer
    ''' context items that DisableProjectSpecificSettings hides or disables are not restored here.
    ''' </summary>
    Public Sub EnableProjectSpecificSettings()
        NewTableSC.Enabled = True
        SaveTableSC.Enabled = True
        RefreshSC.Enabled = True
        RunSC.Enabled = True
        NewTableToolStripMenuItem.Enabled = True
        NewProjectToolStripMenu.Enabled = True
        CloseProjectToolStripMenuItem.Enabled = True
        SaveAllToolStripMenuItem.Enabled = True
        SaveToolStripMenuItem.Enabled = True
        EditMenu.Enabled = True
        RunTimeVariablesToolStripMenuItem.Enabled = True
        ProjectToolStripMenuItem.Enabled = True
    End Sub
    Public Sub DisableProjectSpecificSettings()
        NewTableSC.Enabled = False
        SaveTableSC.Enabled = False
        RefreshSC.Enabled = False
        RunSC.Enabled = False
        StopSC.Visible = False
        PauseSC.Visible = False
        ObjectSpySC.Enabled = False
        NewTableToolStripMenuItem.Enabled = False
        NewProjectToolStripMenu.Enabled = False
        CloseProjectToolStripMenuItem.Enabled = False
        SaveAllToolStripMenuItem.Enabled = False
        SaveToolStripMenuItem.Enabled = False
        EditMenu.Enabled = False
        ProjectToolStripMenuItem.Enabled = False
        cmsPEAddNewTable.Visible = False
        cmsPEDeleteFolder.Visible = False
        cmsPECopy.Visible = False
        cmsPEPaste.Visible = False
        cmsPERename.Visible = False
        cmsPEDelete.Visible = False
    End Sub

    Private Sub SetGlobalVariables()
        Dim objSLO As New SpiralSolutionFile
        Dim extension As String = ".utaf"
        Dim i As Integer
        ' For example, "C:\Work\Demo.utaf" splits into "C:", "Work" and "Demo.utaf". That gives
        ' the project name "Demo" and the directory "C:\Work". The file name must end in the
        ' five-character extension. A shorter last part makes Substring throw.
        Dim strPathParts As String() = GlobalVariables.ProjectPath.Split("\")
        Dim strProjectName As String
        strProjectName = strPathParts(strPathParts.Length - 1)
        strProjectName = strProjectName.Substring(0, strProjectName.Length - extension.Length)
        Dim projectPath As String = ""
        For i = 0 To strPathParts.Length - 2
            If i = 0 Then
                projectPath = projectPath & strPathParts(i)
            Else
                projectPath = projectPath & "\" & strPathParts(i)
            End If
        Next
        GlobalVariables.ProjectDirectory = projectPath
        GlobalVariables.ProjectName = strProjectName
        ' ProjectDirectory and TestingTool must both be set before the object repository path is
        ' built from them on the next line.
        GlobalVariables.TestingTool = objSLO.GetActiveObjectMap(GlobalVariables.ProjectPath)
        GlobalVariables.ObjectRepositoryPath = GlobalVariables.ProjectDirectory & "\Object Map\" & GlobalVariables.TestingTool.ToString & "\ObjectMap.xls"
    End Sub

    Private Sub SpiralParent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim intPage As Integer
        ' Tabs are closed from last to first so removing one doesn't shift the indexes still to be
        ' visited. Each tab is selected first because CloseTable works on the selected tab. Cancel
        ' at a save prompt leaves that tab, and the window, open.
        For intPage = tabMain.TabPages.Count - 1 To 0 Step -1
            Me.tabMain.SelectedTab = Me.tabMain.TabPages(intPage)
            Me.CloseTable()
            ' If the tab at intPage is still there, its save prompt was cancelled. The whole close
            ' is then called off, and the tabs not yet visited stay open.
            If tabMain.TabPages.Count > intPage Then
                e.Cancel = True
                Exit Sub
            End If
        Next
        ' Any failure while ending the external process, such as a missing entry in the runtime
        ' data, is ignored so the window still closes.
        Try
            UtilFunctions.CloseApplication(GlobalVariables.objRuntimeTestData("SikuliProcessID"))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ImportTestData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportTestData.Click
        Try
            Dim openFileDlg As New OpenFileDialog
            openFileDlg.Title = "Keyword Driven Framework - Import Test Data"
            openFileDlg.InitialDirectory = GlobalVariables.InstallationPath
            openFileDlg.Filter = "Spiral files (*.xls)|*.xls|xls files (*.xls)|*.xls"
            ' FilterIndex counts from 1, so 2 preselects the "xls files" entry.
            openFileDlg.FilterIndex = 2
            openFileDlg.RestoreDirectory = False
            If openFileDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Assumes the selected tab holds test data. Any other tab, or no tab at all,
                ' raises an exception that the Catch shows as an error message.
                Dim objTestData As ucTestData = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), ucTestData)
                objTestData.ImportTestData(openFileDlg.FileName)
            End If
        Catch ex As Exception
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub

    Private Sub tvwProjectExplorer_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvwProjectExplorer.ItemDrag
        ' The dragged TreeNode itself is the drag data, offered only as a move.
        Me.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Private Sub tabMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabMain.DragDrop
        MsgBox(e.Data.GetData(DataFormats.Text))
        If (e.KeyState And 8) = 8 Then
        Else
        End If
    End Sub
    Private Sub tvwProjectExplorer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwProjectExplorer.MouseDown
    End Sub

    Private Sub ExportTestStepDescriptionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportTestStepDescriptionToolStripMenuItem.Click
        Dim objstepTable As ucStepTable
        ' The selected tab must hold a step table, or the cast throws. No handler catches it here.
        objstepTable = CType(Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Controls(0), SpiralManualTest.ucStepTable)
        objstepTable.export()
    End Sub

    Private Sub ALMSyncToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ALMSyncToolStripMenuItem.Click
        Dim objALMUpload As New ALMUpload("", "", Me)
        objALMUpload.ShowDialog()
    End Sub

    Private Sub AutomationProjectSyncToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutomationProjectSyncToolStripMenuItem.Click
        ' Runs the three generation steps in this order. There is no Try, so an exception in one
        ' step skips the steps after it.
        UpdateObjectMap()
        CreateAutoTestCaseComponents()
        CreateTestCases()
    End Sub

    Public Function UpdateObjectMap()
        Dim strJava, strSQL As String
        strJava = ""
        ' Each objectpages row is read by position: column 0 is the page ID used to fetch its
        ' objects, and column 1 is the Java class and file name.
        strSQL = "SELECT * FROM objectpages where (ProjectID=" & GlobalVariables.ProjectID.ToString & ")"
        Dim result As DataSet = objUTAF.Import(strSQL)
        For i As Integer = 0 To result.Tables.Item(0).Rows.Count - 1
            Dim SqlQuery As String = "SELECT * FROM objectsinfo where (ProjectID=" & GlobalVariables.ProjectID.ToString & " and PageID=" & result.Tables.Item(0).Rows.Item(i).Item(0).ToString & ")"

            Dim strFileName As String = result.Tables.Item(0).Rows.Item(i).Item(1).ToString & ".java"

            Dim resultObject As DataSet = objUTAF.Import(SqlQuery)
            ' strJava is reset for each page, so each file holds exactly one class, even when the
            ' page has no objects.
            strJava = "package project.pageobjects;" + vbCrLf + " public class " + result.Tables.Item(0).Rows.Item(i).Item(1).ToString + " { " + vbCrLf
            For j As Integer = 0 To resultObject.Tables.Item(0).Rows.Count - 1
                ' Column 3 becomes the field name, with "::" replaced by "_", and columns 4 and 5
                ' become the value. For example, "Login::User", "id", "user" gives: public static
                ' String Login_User="id=user";
                strJava = strJava + "public static String " + resultObject.Tables.Item(0).Rows.Item(j).Item(3).ToString.Replace("::", "_") + "=" + Chr(34) + resultObject.Tables.Item(0).Rows.Item(j).Item(4).ToString + "=" + resultObject.Tables.Item(0).Rows.Item(j).Item(5).ToString + Chr(34) + ";" + vbCrLf
            Next
            strJava = strJava + "}"
            ' WriteAllText overwrites any existing file and throws if the target folder does not
            ' exist.
            System.IO.File.WriteAllText("C:/SVN/Functional_Automation/JAVA/Projects/" + GlobalVariables.ProjectName + "/src/project/pageobjects/" + strFileName, strJava)
        Next
    End Function
    Public Function CreateTestCases()

        Dim strSQL As String
        strSQL = "SELECT * FROM testscripts where (ProjectID=" & GlobalVariables.ProjectID.ToString & ")"
        ' Each testscripts row gives the script ID in column 0 and the class name in column 1. Its
        ' steps come from scriptsteps.
        Dim result As DataSet = objUTAF.Import(strSQL)
        For i As Integer = 0 To result.Tables.Item(0).Rows.Count - 1
            Dim strJava As String
            ' The template is read fresh for every script, so the placeholder replacements from
            ' one script never carry into the next.
            strJava = System.IO.File.ReadAllText(System.IO.Directory.GetCurrentDirectory() + "\JavaTest.txt")
            Dim SqlQuery As String = "SELECT * FROM scriptsteps where (ProjectID=" & GlobalVariables.ProjectID.ToString & " and ScriptID=" & result.Tables.Item(0).Rows.Item(i).Item(0).ToString & ")"

            Dim strFileName As String = result.Tables.Item(0).Rows.Item(i).Item(1).ToString & ".java"
            Dim resultObject As DataSet = objUTAF.Import(SqlQuery)

            ' For script "Login", the template's class name becomes "Login", the test name becomes
            ' "Login_Test", and the output file is "Login.java".
            strJava = strJava.Replace("TestClassName", result.Tables.Item(0).Rows.Item(i).Item(1).ToString)
            strJava = strJava.Replace("TestCaseNameVariable", result.Tables.Item(0).Rows.Item(i).Item(1).ToString + "_Test")
            Dim TestCaseSteps As String = ""
            Dim TestDataSteps As String = ""
            For j As Integer = 0 To resultObject.Tables.Item(0).Rows.Count - 1
                ' Columns 3 and 4 form a call, for example "LoginPage" and "enterUser" give
                ' LoginPage.enterUser(dicTestData);
                TestCaseSteps = TestCaseSteps + resultObject.Tables.Item(0).Rows.Item(j).Item(3).ToString + "." + resultObject.Tables.Item(0).Rows.Item(j).Item(4).ToString + "(dicTestData);" + vbCrLf
                ' A blank column 5 means the step loads no Excel test data.
                If Not resultObject.Tables.Item(0).Rows.Item(j).Item(5).ToString.Equals("") Then
                    ' Adds Java that reads the sheet row named after the test class from
                    ' "<project>\TestData\<column 5>.xlsx" under the "SIT" label, and merges it
                    ' into dicTestData. The backslashes are doubled for the Java string literal.
                    TestDataSteps = TestDataSteps + "AppDataFileData = Excelutility.ReadExcelRowByIndexValue(ProjectConstant.TestData_File+" + Chr(34) + "\\" + GlobalVariables.ProjectName + "\\TestData\\" + resultObject.Tables.Item(0).Rows.Item(j).Item(5).ToString & ".xlsx" + Chr(34) + ", " + Chr(34) + "SIT" + Chr(34) + ", getClass().getSimpleName().toString());" + vbCrLf + " dicTestData.putAll(AppDataFileData);" + vbCrLf
                End If
                If Not resultObject.Tables.Item(0).Rows.Item(j).Item(7).ToString.Equals("") Then
                    ' Column 7 holds comma-separated key:value pairs. For example,
                    ' "user:admin,role:qa" gives two put calls. A pair without a colon throws
                    ' IndexOutOfRangeException, and anything after a second colon is dropped.
                    For k = 0 To resultObject.Tables.Item(0).Rows.Item(j).Item(7).ToString.Split(",").Count - 1
                        TestDataSteps = TestDataSteps + "dicTestData.put(" + Chr(34) + resultObject.Tables.Item(0).Rows.Item(j).Item(7).ToString.Split(",")(k).Split(":")(0) + Chr(34) + ", " + Chr(34) + resultObject.Tables.Item(0).Rows.Item(j).Item(7).ToString.Split(",")(k).Split(":")(1) + Chr(34) + ");" + vbCrLf
                    Next
                End If
            Next
            ' Each placeholder is replaced with all the lines collected over all of the script's
            ' steps, in step order.
            strJava = strJava.Replace("TestDataSteps", TestDataSteps)
            strJava = strJava.Replace("TestCaseSteps", TestCaseSteps)
            System.IO.File.WriteAllText("C:/SVN/Functional_Automation/JAVA/Projects/" + GlobalVariables.ProjectName + "/src/project/testcases/" + strFileName, strJava)
        Next
    End Function

    Public Sub exportTestData()
        Dim strXmlFile As String = ""
        Try
            ' The folder is created if missing, so each run overwrites earlier exports of the same
            ' tables.
            Dim folderPath As String = "F:\\Resources\\TestData\\" & GlobalVariables.ProjectName & "\\"

            If (Not System.IO.Directory.Exists(folderPath)) Then
                System.IO.Directory.CreateDirectory(folderPath)
            End If


            Dim sql As String = "SELECT * FROM testdata where ProjectID=" & GlobalVariables.ProjectID.ToString
            Dim result As DataSet = objUTAF.Import(sql)
            For i As Integer = 0 To result.Tables.Item(0).Rows.Count - 1
                Dim table As New DataTable
                ' Each testdata row gives the output file name in column 0 and the table ID in
                ' column 2. The output table has TestCaseName first, then the table's own columns.
                Dim ColumnList As List(Of String) = objUTAF.getTestDataColumnList(result.Tables.Item(0).Rows.Item(i).Item(2).ToString)
                table.TableName = "TestData"
                table.Columns.Add("TestCaseName")
                strXmlFile = folderPath & result.Tables.Item(0).Rows.Item(i).Item(0).ToString & ".xml"
                For j As Integer = 0 To ColumnList.Count - 1
                    table.Columns.Add(ColumnList.Item(j))
                Next
                sql = "SELECT * FROM testdatavalues where (TableID=" & result.Tables.Item(0).Rows.Item(i).Item(2).ToString & " and ProjectID=" & GlobalVariables.ProjectID.ToString & ") order by rowid,ColID"
                Dim dsValues As DataSet = objUTAF.Import(sql)
                Dim rowCount As Integer = objUTAF.getTestDataNoOfRows(result.Tables.Item(0).Rows.Item(i).Item(2))
                Dim rowid As Integer = 0
                Dim ColID As Integer = 0
                ' Values are read strictly in order, rowid then ColID, and Count + 1 values fill
                ' each row, with TestCaseName first. For example, two listed columns and three
                ' rows consume nine values. Here rowid is a running index into the result, not the
                ' database rowid.
                For j As Integer = 0 To rowCount - 1
                    Dim Row As DataRow = table.NewRow()
                    For k As Integer = 0 To ColumnList.Count
                        Row.Item(k) = Convert.ToString(dsValues.Tables.Item(0).Rows(rowid).Item(4))
                        rowid = rowid + 1
                    Next
                    table.Rows.Add(Row)
                Next
                table.WriteXml(folderPath & result.Tables.Item(0).Rows.Item(i).Item(0).ToString & ".xml")

            Next
        Catch ex As Exception

            ' Any error ends the whole export. The message names the last file that was being
            ' built.
            MessageBox.Show(ex.Message + "  " + strXmlFile)
        End Try
    End Sub

End Class
