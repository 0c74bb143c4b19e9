Imports SpiralTest
Imports System.Windows.Forms

''' <summary>
''' Each test drives SpiralParent and its dialogs the way a user does, through tree selections, menu
''' clicks and raised events, then checks the tree, the open tabs and the rows stored in the
''' database.
''' </summary>
Public Class TablesTests
    ''' <summary>
    ''' Through New Folder and New Table, one table of each kind is created and opened; rows put
    ''' into the batch and the script are saved, and Refresh on every tab loads them back.
    ''' </summary>
    <Fact>
    Public Sub NewTablesOpenSaveAndRefreshForEveryKind()
        Dim oDatabase = TestDatabase.NewProject()
        Dim frmMain As SpiralParent = MainWindow.Open()
        ' With no tree node selected, OK on New Table creates nothing and opens no tab.
        frmMain.tvwProjectExplorer.SelectedNode = Nothing
        Using frmTable As New NewTable(GlobalVariables.ProjectDirectory)
            frmTable.Show()
            frmTable.listMenu.Items(0).Selected = True
            frmTable.txtTableName.Text = "Nowhere"
            frmTable.btnOK.PerformClick()
        End Using
        Assert.Empty(frmMain.tabMain.TabPages)
        ' Kinds 0 to 4 are the five categories under the project node, in the order object map,
        ' test data, script component, test script and batch, which the tab names below confirm.
        For iKind As Integer = 0 To 4
            Dim ndCategory As TreeNode = frmMain.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(iKind)
            frmMain.tvwProjectExplorer.SelectedNode = ndCategory
            Using frmFolder As New NewFolder
                frmFolder.Show()
                frmFolder.txtNewFolderPath.Text = "Folder" & iKind
                frmFolder.btnNewFolderOk.PerformClick()
            End Using
            ' The new folder is the category's only child, so Nodes(0) selects it as the place for
            ' the new table.
            frmMain.tvwProjectExplorer.SelectedNode = frmMain.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(iKind).Nodes(0)
            Using frmTable As New NewTable(GlobalVariables.ProjectDirectory)
                frmTable.Show()
                ' The list item index picks the same kind as the category selected.
                frmTable.listMenu.Items(iKind).Selected = True
                frmTable.txtTableName.Text = "Table" & iKind
                ' A trailing semicolon adds no empty column: the test data table ends up with
                ' UserName alone.
                frmTable.txtColumns.Text = "UserName;"
                frmTable.btnOK.PerformClick()
            End Using
        Next
        ' Only object map and component tabs keep the folder in their name; test data, script and
        ' batch tabs show the bare table name.
        Assert.Equal({"ObjectMap\Folder0\Table0", "TestData\Table1", "ScriptComponent\Folder2\Table2", "ScriptTab\Table3", "BatchTab\Table4"},
                     frmMain.tabMain.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
        Dim ucScript As ucSuiteTable = frmMain.tabMain.TabPages(3).Controls(0)
        ' A script row using component Folder2\Table2 with data table Table1, marked YES in cell
        ' 6; the batch row runs script Table3.
        ucScript.dgvSuiteTable.Rows.Add(1, "Folder2", "Table2", "Table1", "Sign in", "", "YES")
        Dim ucBatch As ucCycleDriverTable = frmMain.tabMain.TabPages(4).Controls(0)
        ucBatch.dgvCycleDriverTable.Rows.Add("Table3", "True", "Smoke", "")
        ' Save then Refresh on each tab in turn, so every kind goes through a round trip.
        For i As Integer = 0 To 4
            frmMain.tabMain.SelectedIndex = i
            frmMain.SaveTable()
            frmMain.cmsRefresh.PerformClick()
        Next
        ' The controls are read again from the tabs, so the checks see what Refresh put there.
        ucScript = frmMain.tabMain.TabPages(3).Controls(0)
        Assert.Equal("YES", ucScript.dgvSuiteTable.Rows(0).Cells(6).Value)
        ucBatch = frmMain.tabMain.TabPages(4).Controls(0)
        Assert.Equal("Table3", ucBatch.dgvCycleDriverTable.Rows(0).Cells(0).Value)
        Assert.Equal({"UserName"}, oDatabase.getTestDataColumnList(oDatabase.getTestDataFileID("Table1")).ToArray())
        frmMain.Close()
    End Sub

    ''' <summary>
    ''' The login component (ProjectJobsTests) and an unused one with a step in folder Common, a test
    ''' script Smoke\LoginTest that uses the login component, and a batch Runs\Nightly that runs it.
    ''' </summary>
    Private Shared Function AddScriptAndBatch() As SpiralDatabase
        Dim oDatabase = TestDatabase.NewProject()
        ProjectJobsTests.AddLoginComponent(oDatabase)
        oDatabase.AddTestScriptComponent("Spare", oDatabase.getTestScriptComponentPathID("Common"))
        ' Spare has one CloseBrowser step and no script uses it, unlike SignIn, which LoginTest
        ' calls.
        oDatabase.ExecuteSQLQuery("INSERT INTO componentsteps VALUES (1,@p0,@p1,'','Browser','CloseBrowser','','','','')", oDatabase.getTestScriptComponentID("Spare", oDatabase.getTestScriptComponentPathID("Common")), GlobalVariables.ProjectID)
        oDatabase.AddTestScriptPath("Smoke")
        oDatabase.AddTestScript("LoginTest", oDatabase.getTestScriptPathID("Smoke"))
        oDatabase.ExecuteSQLQuery("INSERT INTO scriptsteps VALUES (1,@p0,@p1,'Common','SignIn','','Sign in','','')", oDatabase.getTestScriptID("LoginTest"), GlobalVariables.ProjectID)
        oDatabase.AddBatchScriptFolderPath("Runs")
        oDatabase.AddBatchScript("Nightly", oDatabase.getBatchScriptPathID("Runs"))
        ' Nightly's single row names LoginTest, which the rename test expects to follow a script
        ' rename.
        oDatabase.ExecuteSQLQuery("INSERT INTO batchscriptsteps VALUES (@p0,@p1,'LoginTest','True','','')", oDatabase.getBatchScriptID("Nightly"), GlobalVariables.ProjectID)
        Return oDatabase
    End Function

    <Fact>
    Public Sub DeleteFolderRemovesAnEmptyFolderAndRefusesOneThatHoldsATable()
        Dim oDatabase = AddScriptAndBatch()
        oDatabase.AddTestScriptComponentPath("Empty")
        oDatabase.AddObjectMapPath("Mobile")
        oDatabase.AddObjectPage("Home", 3, oDatabase.getObjectPathID("Mobile"), 0)
        oDatabase.ExecuteSQLQuery("INSERT INTO objectsinfo VALUES (1,@p0,@p1,'WebLink::Help','xpath','//a','')", oDatabase.getObjectPageID("Home", 3), GlobalVariables.ProjectID)
        Dim frmMain As SpiralParent = MainWindow.Open()
        ' Common holds SignIn and Spare, so the delete is refused and OK closes the message; Empty
        ' has no table, so Yes confirms its removal.
        frmMain.tvwProjectExplorer.SelectedNode = MainWindow.Node(frmMain, "Test Script Components", "Common")
        ' Each answer is queued before the click, since the message box it answers blocks the
        ' click until closed.
        Modal.Answer("OK")
        frmMain.cmsPEDeleteFolder.PerformClick()
        frmMain.tvwProjectExplorer.SelectedNode = MainWindow.Node(frmMain, "Test Script Components", "Empty")
        Modal.Answer("Yes")
        frmMain.cmsPEDeleteFolder.PerformClick()
        Modal.Done()
        Assert.Equal({"Common"}, oDatabase.getFoldersList("ScriptComponent").ToArray())
        ' The tree shows the same single folder, so the removal reaches both database and tree.
        Assert.Equal({"Common"}, MainWindow.Texts(MainWindow.Node(frmMain, "Test Script Components")))
        ' Edit > Delete on an object map folder deletes that folder with its pages and objects.
        frmMain.tvwProjectExplorer.SelectedNode = MainWindow.Node(frmMain, "Object Map", "Web")
        Modal.Answer("Yes")
        frmMain.DeleteTable.PerformClick()
        Modal.Done()
        Assert.Equal({"Mobile"}, oDatabase.getFoldersList("ObjectMap").ToArray())
        ' The LEFT JOIN with CONCAT_WS would list an object whose page is gone with no page name,
        ' so a single Home row shows Login's objects went with folder Web.
        Assert.Equal({"Home WebLink::Help"}, TestDatabase.Column(oDatabase, "SELECT CONCAT_WS(' ',p.PageName,o.ObjectName) FROM objectsinfo o LEFT JOIN objectpages p ON p.ID=o.PageID WHERE o.ProjectID=@p0"))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub PastingACopiedObjectMapPageCopiesItsObjectsWithTheirXml()
        Dim oDatabase = AddScriptAndBatch()
        ' Each object gets XML naming itself, so the copy's XML can be told apart per object and
        ' compared.
        oDatabase.ExecuteSQLQuery("UPDATE objectsinfo SET ObjectPropertyXML=CONCAT('<object name=""',ObjectName,'""/>') WHERE ProjectID=@p0", GlobalVariables.ProjectID)
        Dim frmMain As SpiralParent = MainWindow.Open()
        frmMain.tvwProjectExplorer.SelectedNode = MainWindow.Node(frmMain, "Object Map", "Web", "Login")
        frmMain.cmsPECopy.PerformClick()
        ' Pasting onto the same node adds Copy of Login beside the original in folder Web.
        frmMain.cmsPEPaste.PerformClick()
        Assert.Equal({"Login", "Copy of Login"}, MainWindow.Texts(MainWindow.Node(frmMain, "Object Map", "Web")))
        Dim sObjects As String = "SELECT CONCAT_WS('|',SrNo,ObjectName,ObjectProperty,ObjectPropertyValue,ObjectPropertyXML) FROM objectsinfo WHERE ProjectID=@p0 AND PageID=@p1 ORDER BY SrNo"
        Dim asCopied As String() = TestDatabase.Column(oDatabase, sObjects, oDatabase.getObjectPageID("Copy of Login", 3))
        ' Every column including SrNo must match, so the copy keeps the objects' order and XML.
        Assert.Equal(TestDatabase.Column(oDatabase, sObjects, oDatabase.getObjectPageID("Login", 3)), asCopied)
        Assert.Equal("2|WebButton::Go|xpath|//button|<object name=""WebButton::Go""/>", asCopied(1))
        frmMain.Close()
    End Sub

    ''' <summary>
    ''' Deleting a table closes its own tab only, not that of a table of the same name in another
    ''' folder or of another kind (a test script and an object map page named SignIn).
    ''' </summary>
    <Fact>
    Public Sub DeleteRefusesAComponentThatAScriptUsesAndRemovesOneOfTheSameNameInAnotherFolder()
        Dim oDatabase = AddScriptAndBatch()
        oDatabase.AddTestScriptComponentPath("Shared")
        ' Three more tables named SignIn, differing from Common\SignIn only by folder or kind.
        oDatabase.AddTestScriptComponent("SignIn", oDatabase.getTestScriptComponentPathID("Shared"))
        oDatabase.AddTestScript("SignIn", oDatabase.getTestScriptPathID("Smoke"))
        oDatabase.AddObjectPage("SignIn", 3, oDatabase.getObjectPathID("Web"), 0)
        Dim frmMain As SpiralParent = MainWindow.Open()
        frmMain.OpenTable("Common\SignIn", TableType.StepTables, "", True)
        frmMain.OpenTable("SignIn", TableType.SuiteTables, "", True)
        frmMain.OpenTable("Shared\SignIn", TableType.StepTables, "", True)
        frmMain.OpenTable("Web\SignIn", TableType.ObjectMap, "", False)
        frmMain.OpenTable("LoginTest", TableType.SuiteTables, "", True)
        ' Tab 2, Shared\SignIn, is the selected tab, so its deletion must leave another tab shown.
        frmMain.tabMain.SelectedIndex = 2
        frmMain.tvwProjectExplorer.SelectedNode = MainWindow.Node(frmMain, "Test Script Components", "Common", "SignIn")
        ' Common\SignIn is used by LoginTest, so its delete is refused with a message;
        ' Shared\SignIn is unused and Yes confirms its removal.
        Modal.Answer("OK")
        frmMain.cmsPEDelete.PerformClick()
        frmMain.tvwProjectExplorer.SelectedNode = MainWindow.Node(frmMain, "Test Script Components", "Shared", "SignIn")
        Modal.Answer("Yes")
        frmMain.cmsPEDelete.PerformClick()
        Modal.Done()
        Assert.Empty(MainWindow.Node(frmMain, "Test Script Components", "Shared").Nodes)
        Assert.Equal({"ScriptComponent\Common\SignIn", "ScriptTab\SignIn", "ObjectMap\Web\SignIn", "ScriptTab\LoginTest"}, MainWindow.Tabs(frmMain))
        Assert.True(frmMain.tabMain.SelectedTab.Visible)
        frmMain.tvwProjectExplorer.SelectedNode = MainWindow.Node(frmMain, "Object Map", "Web", "SignIn")
        Modal.Answer("Yes")
        frmMain.cmsPEDelete.PerformClick()
        Modal.Done()
        Assert.Equal({"ScriptComponent\Common\SignIn", "ScriptTab\SignIn", "ScriptTab\LoginTest"}, MainWindow.Tabs(frmMain))
        Assert.Equal({"SignIn", "Spare"}, MainWindow.Texts(MainWindow.Node(frmMain, "Test Script Components", "Common")))
        Assert.Equal({"SignIn", "Spare"}, TestDatabase.Column(oDatabase, "SELECT ComponentName FROM testscriptcomponents WHERE ProjectID=@p0 ORDER BY ID"))
        ' Common\SignIn keeps its three steps and Spare its one; nothing of Shared\SignIn is left.
        Assert.Equal({"StartWebApplication", "SetText", "SetText", "CloseBrowser"}, TestDatabase.Column(oDatabase, "SELECT Action FROM componentsteps WHERE ProjectID=@p0 ORDER BY TestScriptComponentID, SrNo"))
        frmMain.Close()
    End Sub

    ''' <summary>Renames a table as the user does: Rename on the tree's menu, a new label, Enter.</summary>
    Private Shared Sub Rename(ByVal frmMain As SpiralParent, ByVal ndTable As TreeNode, ByVal sNewName As String)
        ' Rename puts the node into label editing, whose edit box is a TextBox child of the tree;
        ' EndEdit(False) ends the edit without cancelling, so the new label is committed.
        frmMain.tvwProjectExplorer.SelectedNode = ndTable
        frmMain.cmsPERename.PerformClick()
        Modal.Controls(Of TextBox)(frmMain.tvwProjectExplorer).First().Text = sNewName
        ndTable.EndEdit(False)
    End Sub

    <Fact>
    Public Sub RenamingATestScriptReachesItsBatchAndAnOpenBatchKeepsItsTab()
        Dim oDatabase = AddScriptAndBatch()
        Dim frmMain As SpiralParent = MainWindow.Open()
        Rename(frmMain, MainWindow.Node(frmMain, "Test Scripts", "Smoke", "LoginTest"), "SignInTest")
        ' The script rename is carried into the batch row that names it.
        Assert.Equal({"SignInTest"}, TestDatabase.Column(oDatabase, "SELECT SuiteTableName FROM batchscriptsteps WHERE ProjectID=@p0"))
        frmMain.OpenTable("Nightly", TableType.CycleDriverTables, "", True)
        Rename(frmMain, MainWindow.Node(frmMain, "Batch Scripts", "Runs", "Nightly"), "Weekly")
        Assert.Equal({"BatchTab\Weekly"}, MainWindow.Tabs(frmMain))
        ' Saving the renamed open batch writes its rows under the ID found by the new name.
        frmMain.SaveTable()
        Assert.Equal({"SignInTest"}, TestDatabase.Column(oDatabase, "SELECT SuiteTableName FROM batchscriptsteps WHERE ProjectID=@p0 AND ScriptID=@p1", oDatabase.getBatchScriptID("Weekly")))
        frmMain.OpenTable("Web\Login", TableType.ObjectMap, "", False)
        ' Renaming an object map page that is open raises a prompt, answered Yes; the tab then
        ' shows ObjectMap\HelpPage.
        Modal.Answer("Yes")
        Rename(frmMain, MainWindow.Node(frmMain, "Object Map", "Web", "Login"), "HelpPage")
        Modal.Done()
        Assert.Equal({"BatchTab\Weekly", "ObjectMap\HelpPage"}, MainWindow.Tabs(frmMain))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DraggingATestScriptOntoAnotherFolderMovesIt()
        Dim oDatabase = AddScriptAndBatch()
        oDatabase.AddTestScriptPath("Regression")
        Dim frmMain As SpiralParent = MainWindow.Open()
        Dim tvwProject As TreeView = frmMain.tvwProjectExplorer
        ' ExpandAll gives the target node real bounds; the drop point, 2 pixels inside them, is
        ' turned into screen coordinates because DragEventArgs carries screen positions.
        tvwProject.ExpandAll()
        tvwProject.SelectedNode = MainWindow.Node(frmMain, "Test Scripts", "Smoke", "LoginTest")
        Dim ndTarget As TreeNode = MainWindow.Node(frmMain, "Test Scripts", "Regression")
        DragNode(tvwProject, "DragDrop", tvwProject.SelectedNode, tvwProject.PointToScreen(New Drawing.Point(ndTarget.Bounds.X + 2, ndTarget.Bounds.Y + 2)))
        Assert.Equal({"LoginTest"}, MainWindow.Texts(ndTarget))
        Assert.Empty(MainWindow.Node(frmMain, "Test Scripts", "Smoke").Nodes)
        ' The move reaches the database: the script's FolderPath is now Regression's ID.
        Assert.Equal({oDatabase.getTestScriptPathID("Regression").ToString}, TestDatabase.Column(oDatabase, "SELECT FolderPath FROM testscripts WHERE ProjectID=@p0"))
        frmMain.Close()
    End Sub

    Private Shared Sub SelectRow(ByVal dgvGrid As DataGridView, ByVal iRow As Integer)
        ' Setting CurrentCell selects that cell, so the selection is cleared afterwards and the
        ' whole row selected alone.
        dgvGrid.CurrentCell = dgvGrid.Rows(iRow).Cells(1)
        dgvGrid.ClearSelection()
        dgvGrid.Rows(iRow).Selected = True
    End Sub

    <Fact>
    Public Sub RowEditsOfAComponentAreSavedInTheirOrderWithCommentsAndBreakpoints()
        Dim oDatabase = AddScriptAndBatch()
        Dim frmMain As SpiralParent = MainWindow.Open()
        ' Common\SignIn starts as StartWebApplication, SetText, SetText.
        frmMain.OpenTable("Common\SignIn", TableType.StepTables, "", True)
        Dim dgvSteps As DataGridView = CType(frmMain.tabMain.TabPages(0).Controls(0), ucStepTable).dgvStepTable
        SelectRow(dgvSteps, 0)
        ' A row is added above row 0 and made CloseBrowser, moving the three stored steps to rows
        ' 1 to 3.
        frmMain.cmsAboveSelectedRow.PerformClick()
        dgvSteps.Rows(0).Cells(2).Value = "Browser"
        dgvSteps.Rows(0).Cells(3).Value = "CloseBrowser"
        SelectRow(dgvSteps, 1)
        frmMain.cmsCopyRows.PerformClick()
        SelectRow(dgvSteps, 3)
        frmMain.cmsPasteRows.PerformClick()
        SelectRow(dgvSteps, 2)
        ' Row 2, a SetText, is commented (YES) and row 3, holding the pasted StartWebApplication,
        ' gets the breakpoint (PAUSE); row 4 is deleted before the save.
        frmMain.cmsCommentRows.PerformClick()
        SelectRow(dgvSteps, 3)
        frmMain.cmsInsertBreakpoint.PerformClick()
        SelectRow(dgvSteps, 4)
        frmMain.cmsDeleteRows.PerformClick()
        frmMain.SaveToolStripMenuItem.PerformClick()
        ' SrNo is written from grid order, 1 to 4, and IsCommented holds YES for a comment, PAUSE
        ' for a breakpoint and blank otherwise.
        Assert.Equal({"1 CloseBrowser ", "2 StartWebApplication ", "3 SetText YES", "4 StartWebApplication PAUSE"},
                     TestDatabase.Column(oDatabase, "SELECT CONCAT_WS(' ',SrNo,Action,IsCommented) FROM componentsteps WHERE ProjectID=@p0 AND TestScriptComponentID=@p1 ORDER BY SrNo",
                                         oDatabase.getTestScriptComponentID("SignIn", oDatabase.getTestScriptComponentPathID("Common"))))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub CloseAllButThisKeepsTheSelectedTabShownAndCloseAllClosesTheRest()
        AddScriptAndBatch()
        Dim frmMain As SpiralParent = MainWindow.Open()
        frmMain.OpenTable("Common\SignIn", TableType.StepTables, "", True)
        frmMain.OpenTable("LoginTest", TableType.SuiteTables, "", True)
        frmMain.OpenTable("Nightly", TableType.CycleDriverTables, "", True)
        frmMain.tabMain.SelectedIndex = 1
        ' Rows are copied before the tabs close, so there are copied rows when Paste is checked
        ' later.
        SelectRow(CType(frmMain.tabMain.SelectedTab.Controls(0), ucSuiteTable).dgvSuiteTable, 0)
        frmMain.cmsCopyRows.PerformClick()
        frmMain.cmsMainTabCloseAllButThis.PerformClick()
        Assert.Equal({"ScriptTab\LoginTest"}, MainWindow.Tabs(frmMain))
        ' The kept tab must still be shown, not only left in the tab list.
        Assert.True(frmMain.tabMain.SelectedTab.Visible)
        frmMain.cmsMainTabCloseAll.PerformClick()
        Assert.Empty(frmMain.tabMain.TabPages)
        ' Raising Opening with no tab open leaves Paste disabled although rows were copied.
        MainWindow.Raise(frmMain.cmsMainTab, "Opening", New System.ComponentModel.CancelEventArgs())
        Assert.False(frmMain.cmsPasteRows.Enabled)
        frmMain.Close()
    End Sub

    ''' <summary>Raises a drag event of the control with a tree node as its data, as a drag from the project tree does.</summary>
    Private Shared Sub DragNode(ByVal oTarget As Control, ByVal sEvent As String, ByVal ndDragged As TreeNode, ByVal ptScreen As Drawing.Point)
        ' Key state 0 and Move as both the allowed and the current effect; the point is in screen
        ' coordinates.
        MainWindow.Raise(oTarget, sEvent, New DragEventArgs(New DataObject(ndDragged), 0, ptScreen.X, ptScreen.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    <Fact>
    Public Sub DraggingAnObjectMapPageOntoAComponentAddsAStepPerObject()
        AddScriptAndBatch()
        Dim frmMain As SpiralParent = MainWindow.Open()
        frmMain.OpenTable("Common\Spare", TableType.StepTables, "", True)
        Dim dgvSteps As DataGridView = CType(frmMain.tabMain.TabPages(0).Controls(0), ucStepTable).dgvStepTable
        Dim ndPage As TreeNode = MainWindow.Node(frmMain, "Object Map", "Web", "Login")
        ' DragEnter comes first as in a real drag; a drop of the tree's root node adds no step.
        DragNode(dgvSteps, "DragEnter", ndPage, Drawing.Point.Empty)
        DragNode(dgvSteps, "DragDrop", MainWindow.Node(frmMain), Drawing.Point.Empty)
        DragNode(dgvSteps, "DragDrop", ndPage, Drawing.Point.Empty)
        ' Dropping page Login adds one step per object after the existing one: page name, object,
        ' the action for its type, and a PV# parameter from the part after the double colon, User
        ' and Go here.
        Assert.Equal({"|Browser|CloseBrowser|", "Login|WebEdit::User|SetText|PV#User", "Login|WebButton::Go|Click|PV#Go"},
                     dgvSteps.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", Enumerable.Range(1, 4).Select(Function(i) CStr(r.Cells(i).Value)))).ToArray())
        ' Cancel at the save prompt keeps the window and its unsaved table open.
        Modal.Answer("Cancel")
        frmMain.Close()
        Modal.Done()
        Assert.Equal({"ScriptComponent\Common\Spare"}, MainWindow.Tabs(frmMain))
        ' No at the save prompt closes the window without saving.
        Modal.Answer("No")
        frmMain.Close()
        Modal.Done()
    End Sub

    <Fact>
    Public Sub AddRemoveColumnsKeepsTheDataOfTheKeptColumns()
        Dim oDatabase = TestDatabase.NewProject()
        oDatabase.AddTestDataFolderPath("Data")
        oDatabase.ExecuteSQLQuery("INSERT INTO testdata (TestDataTableName,ProjectID,FolderPath) VALUES ('Users',@p0,@p1)", GlobalVariables.ProjectID, oDatabase.getTestDataPathID("Data"))
        Dim iTable As Integer = oDatabase.getTestDataFileID("Users")
        ' Column numbers in testdatacolumns sit one below the value ColIDs: ColID 1 holds the test
        ' case name, so UserName and Role are values 2 and 3.
        oDatabase.ExecuteSQLQuery("INSERT INTO testdatacolumns VALUES (1,'UserName',@p1,@p0),(2,'Role',@p1,@p0)", GlobalVariables.ProjectID, iTable)
        oDatabase.ExecuteSQLQuery("INSERT INTO testdatavalues VALUES (1,1,@p1,@p0,'LoginScript'),(1,2,@p1,@p0,'ann'),(1,3,@p1,@p0,'Admin')", GlobalVariables.ProjectID, iTable)
        Dim frmMain As SpiralParent = MainWindow.Open()
        frmMain.OpenTable("Users", TableType.TestData, "", True)
        frmMain.AddRemoveColumns.PerformClick()
        ' PerformClick gives no handle to the dialog, so it is taken from the open forms; Single
        ' requires exactly one.
        Using frmColumns As AddColumnsToExistingTable = Application.OpenForms.OfType(Of AddColumnsToExistingTable).Single()
            frmColumns.listColumns.SelectedItem = "Role"
            frmColumns.btnRemove.PerformClick()
            frmColumns.txtColumnName.Text = "Password"
            frmColumns.btnAdd.PerformClick()
            frmColumns.btnOK.PerformClick()
        End Using
        frmMain.SaveTable()
        Assert.Equal({"UserName", "Password"}, oDatabase.getTestDataColumnList(iTable).ToArray())
        ' After the save row 1 reads LoginScript, ann and an empty Password: Admin went with Role
        ' and UserName kept its value.
        Assert.Equal({"LoginScript", "ann", ""}, TestDatabase.Column(oDatabase, "SELECT Value FROM testdatavalues WHERE ProjectID=@p0 AND TableID=@p1 ORDER BY RowID, ColID", iTable))
        ' A table that holds test case names alone opens with them.
        oDatabase.ExecuteSQLQuery("INSERT INTO testdata (TestDataTableName,ProjectID,FolderPath) VALUES ('Names',@p0,@p1)", GlobalVariables.ProjectID, oDatabase.getTestDataPathID("Data"))
        ' Table Names has no testdatacolumns rows, only the test case name in ColID 1.
        oDatabase.ExecuteSQLQuery("INSERT INTO testdatavalues VALUES (1,1,@p1,@p0,'LoginScript')", GlobalVariables.ProjectID, oDatabase.getTestDataFileID("Names"))
        frmMain.OpenTable("Names", TableType.TestData, "", True)
        Assert.Equal("LoginScript", CType(frmMain.tabMain.SelectedTab.Controls(0), ucTestData).dgvTestData.Rows(0).Cells(1).Value)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub TheExternalComponentPickerWritesProjectGroupAndComponentIntoTheStep()
        AddScriptAndBatch()
        Dim frmMain As SpiralParent = MainWindow.Open()
        frmMain.OpenTable("LoginTest", TableType.SuiteTables, "", True)
        Dim dgvScript As DataGridView = CType(frmMain.tabMain.TabPages(0).Controls(0), ucSuiteTable).dgvSuiteTable
        dgvScript.Rows(0).Cells(1).Value = "ExternalProjectComponent"
        ' With cell 1 set to ExternalProjectComponent, a click on cell 2 opens the external
        ' component picker.
        dgvScript.CurrentCell = dgvScript.Rows(0).Cells(2)
        Dim bSelectOnProject As Boolean = True
        Modal.Answer("Select", Sub(frm)
                                   Dim tvwProjects As TreeView = CType(frm, ExternalProjectComponentFrm).tvWExternalProject
                                   Dim ndProject As TreeNode = tvwProjects.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = GlobalVariables.ProjectName)
                                   ' A component is selected first, then the project node, so
                                   ' Select is read as it stands after a switch from an enabled
                                   ' state; the component is selected again before Select is
                                   ' pressed.
                                   tvwProjects.SelectedNode = ndProject.Nodes(0).Nodes(0).Nodes(0)
                                   tvwProjects.SelectedNode = ndProject
                                   bSelectOnProject = CType(frm, ExternalProjectComponentFrm).btnSelect.Enabled
                                   tvwProjects.SelectedNode = ndProject.Nodes(0).Nodes(0).Nodes(0)
                               End Sub)
        MainWindow.Raise(dgvScript, "CellClick", New DataGridViewCellEventArgs(2, 0))
        Modal.Done()
        ' The step's cell 2 gets project, folder and component joined by dots.
        Assert.Equal(GlobalVariables.ProjectName & ".Common.SignIn", dgvScript.Rows(0).Cells(2).Value)
        Assert.False(bSelectOnProject)
        Modal.Answer("No")
        frmMain.Close()
        Modal.Done()
    End Sub

    ''' <summary>
    ''' A save whose insert fails part-way, on a value too long for its column in a row put first,
    ''' keeps the stored rows of each kind of table; a component's blank row is left out of its save.
    ''' </summary>
    <Fact>
    Public Sub ASaveThatFailsPartWayKeepsTheStoredRows()
        Dim oDatabase = AddScriptAndBatch()
        oDatabase.AddTestDataFolderPath("Data")
        oDatabase.ExecuteSQLQuery("INSERT INTO testdata (TestDataTableName,ProjectID,FolderPath) VALUES ('Users',@p0,@p1)", GlobalVariables.ProjectID, oDatabase.getTestDataPathID("Data"))
        Dim iTable As Integer = oDatabase.getTestDataFileID("Users")
        oDatabase.ExecuteSQLQuery("INSERT INTO testdatacolumns VALUES (1,'UserName',@p1,@p0)", GlobalVariables.ProjectID, iTable)
        oDatabase.ExecuteSQLQuery("INSERT INTO testdatavalues VALUES (1,1,@p1,@p0,'LoginScript'),(1,2,@p1,@p0,'ann')", GlobalVariables.ProjectID, iTable)
        ' Each table gets a first row or column holding this value, so its insert fails on the
        ' first row written.
        Dim sLong As New String("x"c, 300)
        Dim frmMain As SpiralParent = MainWindow.Open()
        frmMain.OpenTable("Nightly", TableType.CycleDriverTables, "", True)
        CType(frmMain.tabMain.SelectedTab.Controls(0), ucCycleDriverTable).dgvCycleDriverTable.Rows.Insert(0, "Other", sLong, "", "")
        frmMain.SaveTable()
        frmMain.OpenTable("LoginTest", TableType.SuiteTables, "", True)
        CType(frmMain.tabMain.SelectedTab.Controls(0), ucSuiteTable).dgvSuiteTable.Rows.Insert(0, 1, sLong, "SignIn", "", "", "", "")
        ' Only the script save is expected to throw out of SaveTable; the other kinds are saved
        ' with a plain call.
        Assert.ThrowsAny(Of Exception)(Sub() frmMain.SaveTable())
        frmMain.OpenTable("Web\Login", TableType.ObjectMap, "", True)
        CType(frmMain.tabMain.SelectedTab.Controls(0), ucObjectMap).dgvObjectMapTable.Rows.Insert(0, "WebLink::Help", sLong, "//a", "")
        frmMain.SaveTable()
        frmMain.OpenTable("Users", TableType.TestData, "", True)
        ' For test data the long value is a new column's name and header.
        CType(frmMain.tabMain.SelectedTab.Controls(0), ucTestData).dgvTestData.Columns.Add(sLong, sLong)
        frmMain.SaveTable()
        frmMain.OpenTable("Common\SignIn", TableType.StepTables, "", True)
        Dim dgvSteps As DataGridView = CType(frmMain.tabMain.SelectedTab.Controls(0), ucStepTable).dgvStepTable
        dgvSteps.Rows.Insert(0, 1, sLong, "", "Click", "", "", "", "")
        frmMain.SaveTable()
        Dim sSteps As String = "SELECT CONCAT_WS(' ',SrNo,Action) FROM componentsteps WHERE ProjectID=@p0 AND TestScriptComponentID=@p1 ORDER BY SrNo"
        Dim iComponent As Integer = oDatabase.getTestScriptComponentID("SignIn", oDatabase.getTestScriptComponentPathID("Common"))
        Assert.Equal({"1 StartWebApplication", "2 SetText", "3 SetText"}, TestDatabase.Column(oDatabase, sSteps, iComponent))
        ' Clearing cells 1 and 3 of row 0 leaves a blank row, and row 1, the stored
        ' StartWebApplication, becomes CloseBrowser.
        dgvSteps.Rows(0).Cells(1).Value = ""
        dgvSteps.Rows(0).Cells(3).Value = ""
        dgvSteps.Rows(1).Cells(3).Value = "CloseBrowser"
        frmMain.SaveTable()
        ' SrNo follows grid position, so the blank row keeps number 1 unsaved and the three steps
        ' are stored as 2 to 4.
        Assert.Equal({"2 CloseBrowser", "3 SetText", "4 SetText"}, TestDatabase.Column(oDatabase, sSteps, iComponent))
        ' Every other table still holds exactly the rows it had before its failed save.
        Assert.Equal({"LoginTest"}, TestDatabase.Column(oDatabase, "SELECT SuiteTableName FROM batchscriptsteps WHERE ProjectID=@p0"))
        Assert.Equal({"Common SignIn"}, TestDatabase.Column(oDatabase, "SELECT CONCAT_WS(' ',ComponentGroupName,StepName) FROM scriptsteps WHERE ProjectID=@p0"))
        Assert.Equal({"WebEdit::User", "WebButton::Go"}, TestDatabase.Column(oDatabase, "SELECT ObjectName FROM objectsinfo WHERE ProjectID=@p0 ORDER BY SrNo"))
        Assert.Equal({"LoginScript", "ann"}, TestDatabase.Column(oDatabase, "SELECT Value FROM testdatavalues WHERE ProjectID=@p0 ORDER BY RowID, ColID"))
        ' A No is queued for each save prompt that closing is expected to raise.
        Modal.Answer("No")
        Modal.Answer("No")
        frmMain.Close()
        Modal.Done()
    End Sub

    <Fact>
    Public Sub RunOnTheTreeMenuOffersTheSelectedScriptOrBatch()
        AddScriptAndBatch()
        Dim frmMain As SpiralParent = MainWindow.Open()
        Dim asOffered As New List(Of String)
        For Each ndItem As TreeNode In {MainWindow.Node(frmMain, "Test Scripts", "Smoke", "LoginTest"), MainWindow.Node(frmMain, "Batch Scripts", "Runs", "Nightly")}
            frmMain.tvwProjectExplorer.SelectedNode = ndItem
            ' The run dialog is cancelled; its non-empty combo box texts are sorted so the check
            ' does not depend on the boxes' order.
            Modal.Answer("Cancel", Sub(frm) asOffered.Add(String.Join("|", Modal.Controls(Of ComboBox)(frm).Select(Function(c) c.Text).Where(Function(t) t <> "").OrderBy(Function(t) t))))
            frmMain.cmsRun.PerformClick()
            Modal.Done()
        Next
        ' A script is offered by its name under Test Scripts, a batch under Batch Scripts.
        Assert.Equal({"LoginTest|Test Scripts", "Batch Scripts|Nightly"}, asOffered.ToArray())
        frmMain.Close()
    End Sub
End Class
