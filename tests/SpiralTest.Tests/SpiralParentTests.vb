Imports SpiralTest
Imports System.Windows.Forms

Public Class SpiralParentTests
    <Fact>
    Public Sub MainWindowOpensAndOpenProjectFillsTheProjectTree()
        ' This is the default instance from My.Forms, which all the tests share; each test closes
        ' it at the end.
        Dim frmMain As SpiralParent = SpiralTest.My.MyProject.Forms.SpiralParent
        frmMain.Show()
        Assert.Equal({"&File", "&Edit", "Project", "Tools", "&Help"}, frmMain.MenuStrip.Items.Cast(Of Windows.Forms.ToolStripItem).Select(Function(i) i.Text).ToArray())
        ' The Project menu stays disabled until a project is open.
        Assert.False(frmMain.ProjectToolStripMenuItem.Enabled)
        Dim frmOpen As frmOpenProject = SpiralTest.My.MyProject.Forms.frmOpenProject
        frmOpen.Show()
        ' The test creates no project itself, so the database must already list FirstProject.
        Assert.Contains("FirstProject", frmOpen.cmbProjects.Items.Cast(Of String))
        frmOpen.cmbProjects.SelectedItem = "FirstProject"
        frmOpen.ButtonClickSimulation()
        Assert.Equal("FirstProject", GlobalVariables.ProjectName)
        Assert.True(frmMain.ProjectToolStripMenuItem.Enabled)
        ' Under the root node, the first child is the open project, and its five category nodes
        ' keep this order. The refresh test relies on index 3 being Test Scripts.
        Dim ndProject As Windows.Forms.TreeNode = frmMain.tvwProjectExplorer.Nodes(0).Nodes(0)
        Assert.Equal("FirstProject", ndProject.Text)
        Assert.Equal({"Object Map", "Test Data", "Test Script Components", "Test Scripts", "Batch Scripts"}, ndProject.Nodes.Cast(Of Windows.Forms.TreeNode).Select(Function(n) n.Text).ToArray())
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub NewProjectCreatesTheProjectForItsUserAndOpenProjectListsIt()
        TestDatabase.NewProject()
        Dim frmMain As SpiralParent = SpiralTest.My.MyProject.Forms.SpiralParent
        frmMain.Show()
        Dim sName As String = "New" & Guid.NewGuid().ToString("N")
        Using frmNew As New NewProject
            frmNew.Show()
            frmNew.txtDatabaseServer.Text = "dbserver.example\SQLEXPRESS"
            frmNew.txtProjectName.Text = sName
            frmNew.txtPassword.Text = "SELENIUM"
            frmNew.btnCreateProject.PerformClick()
        End Using
        Dim oDatabase As New SpiralDatabase
        ' After creation, GlobalVariables.ProjectID holds the new project's ID, so the new project
        ' is the one opened.
        Assert.Equal(oDatabase.getProjectID(sName), GlobalVariables.ProjectID)
        Dim sObjectMap As String = IO.Path.Combine(IO.Path.GetTempPath(), sName & ".xml")
        IO.File.WriteAllText(sObjectMap, "<qtpRep:ObjectRepository xmlns:qtpRep=""http://repository.test""><qtpRep:Objects/></qtpRep:ObjectRepository>")
        ' An object map XML whose root is qtpRep:ObjectRepository is expected to be detected as
        ' UFT.
        Assert.Equal(GlobalFunctions.UFT, GlobalFunctions.AutoSelectTestTool(sObjectMap))
        Assert.Contains(sName, oDatabase.getProjectsList())
        Assert.Equal(sName, frmMain.tvwProjectExplorer.Nodes(0).Nodes(0).Text)
        Dim frmOpen As frmOpenProject = SpiralTest.My.MyProject.Forms.frmOpenProject
        frmOpen.Show()
        Assert.Contains(sName, frmOpen.cmbProjects.Items.Cast(Of String))
        frmOpen.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub RefreshShowsAFolderAddedElsewhereAndCloseProjectEmptiesTheTree()
        Dim oDatabase = TestDatabase.NewProject()
        Dim frmMain As SpiralParent = MainWindow.Open()
        ' The folder is added straight to the database after the window is open, so only Refresh
        ' can bring it into the tree.
        oDatabase.AddTestScriptPath("Elsewhere")
        frmMain.RefreshProjectToolStripMenuItem.PerformClick()
        ' The path of indexes is root, project, Test Scripts (index 3), then the first folder.
        Assert.Equal("Elsewhere", frmMain.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(3).Nodes(0).Text)
        frmMain.CloseProjectToolStripMenuItem.PerformClick()
        ' Closing the project removes every node, including the root.
        Assert.Empty(frmMain.tvwProjectExplorer.Nodes)
        Assert.False(frmMain.ProjectToolStripMenuItem.Enabled)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub RunTimeVariablesShowsTheVariablesAndProjectPropertiesKeepABackslash()
        TestDatabase.NewProject()
        GlobalVariables.GlobalTestDataAddUpdate("Shown", "ann")
        Dim frmMain As SpiralParent = MainWindow.Open()
        Dim asVariables As String() = Nothing
        ' With no button given, the fill reads the grid and closes the window itself. It is queued
        ' before the click, because PerformClick does not return until the dialog closes.
        Modal.Answer(Nothing, Sub(frm)
                                  asVariables = Modal.Controls(Of DataGridView)(frm).First().Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(1).Value)).ToArray()
                                  frm.Close()
                              End Sub)
        frmMain.RunTimeVariablesToolStripMenuItem.PerformClick()
        Modal.Answer("Save", Sub(frm) CType(frm, ProjectProperties).txtALMTestPlanPath.Text = "Subject\A\Plan")
        frmMain.ProjectPropertiesToolStripMenuItem.PerformClick()
        Dim sShown As String = Nothing
        ' The second opening shows the value saved by the first, with its backslashes, and Cancel
        ' leaves it unchanged.
        Modal.Answer("Cancel", Sub(frm) sShown = CType(frm, ProjectProperties).txtALMTestPlanPath.Text)
        frmMain.ProjectPropertiesToolStripMenuItem.PerformClick()
        ' Done comes after both dialogs and fails if any queued window never opened.
        Modal.Done()
        Assert.Contains("Shown=ann", asVariables)
        Assert.Equal("Subject\A\Plan", sShown)
        frmMain.Close()
    End Sub

    ''' <summary>
    ''' Opens an environment dialog of the Project menu, selects environment QA, reads its first row,
    ''' makes the edit given, and closes the dialog answering Yes to its save prompt, then the
    ''' buttons given.
    ''' </summary>
    Private Shared Function ShowEnvironment(ByVal mnuItem As ToolStripMenuItem, ByVal aEdit As Action(Of Form, DataGridView), ByVal ParamArray asAfterSave() As String) As String()
        Dim asShown As String() = Nothing
        Modal.Answer(Nothing, Sub(frm)
                                  Dim tvwTree As TreeView = Modal.Controls(Of TreeView)(frm).First()
                                  ' Selecting the first environment under the root node is what
                                  ' loads its rows into the grid.
                                  tvwTree.SelectedNode = tvwTree.Nodes(0).Nodes(0)
                                  Dim dgvRows As DataGridView = Modal.Controls(Of DataGridView)(frm).First()
                                  asShown = {CStr(dgvRows.Rows(0).Cells(0).Value), CStr(dgvRows.Rows(0).Cells(1).Value)}
                                  If aEdit IsNot Nothing Then aEdit(frm, dgvRows)
                                  dgvRows.CurrentCell = dgvRows.Rows(0).Cells(1)
                                  frm.Close()
                              End Sub)
        ' Closing the form raises the save prompt as a separate modal window, so Yes is queued
        ' second. Any buttons in asAfterSave answer windows that follow it, such as an error
        ' message.
        Modal.Answer("Yes")
        For Each sButton As String In asAfterSave
            Modal.Answer(sButton)
        Next
        ' Every answer is queued before the click, because the click blocks until the first dialog
        ' closes.
        mnuItem.PerformClick()
        Modal.Done()
        Return asShown
    End Function

    <Fact>
    Public Sub EnvironmentAndCredentialsRowsAreSavedAndShownOnReopen()
        Dim oDatabase = TestDatabase.NewProject()
        ' QA is the only environment, so it becomes the first node that ShowEnvironment selects.
        oDatabase.ExecuteSQLQuery("INSERT INTO environment (EnvironmentName,ProjectID) VALUES ('QA',@p0)", GlobalVariables.ProjectID)
        Dim frmMain As SpiralParent = MainWindow.Open()
        ' Environment property names come first, then credential names marked with *, so a single
        ' column shows both tables.
        Dim sNames As String = "SELECT PropName FROM environmentdetails WHERE ENVID=@p1 UNION ALL SELECT CONCAT('*',PropName) FROM credentials WHERE ENVID=@p1"
        Dim iQA As Integer = oDatabase.getEnvironmentID("QA")
        For Each mnuItem As ToolStripMenuItem In {frmMain.EnvironmentToolStripMenuItem, frmMain.CredentialsToolStripMenuItem}
            ShowEnvironment(mnuItem, Sub(frm, dgv) dgv.Rows.Add("URL", "http://qa.test/a\b"))
            ' On reopening, the saved row is the first row and keeps its backslash.
            Assert.Equal({"URL", "http://qa.test/a\b"}, ShowEnvironment(mnuItem, Nothing))
            ' A row too long for the database fails the save: the stored rows stay and the error is shown.
            ShowEnvironment(mnuItem, Sub(frm, dgv) dgv.Rows.Add(New String("x"c, 300), "v"), "OK")
        Next
        ' The failed 300-character save left exactly one URL row in each table.
        Assert.Equal({"URL", "*URL"}, TestDatabase.Column(oDatabase, sNames, iQA))
        ' Delete Rows removes the selected rows, not the current one.
        ShowEnvironment(frmMain.EnvironmentToolStripMenuItem, Sub(frm, dgv)
                                                                   dgv.Rows.Add("User", "ann")
                                                                   dgv.Rows.Add("Role", "Admin")
                                                                   dgv.CurrentCell = dgv.Rows(1).Cells(0)
                                                                   dgv.ClearSelection()
                                                                   dgv.Rows(0).Selected = True
                                                                   dgv.Rows(2).Selected = True
                                                                   CType(frm, EnvironmentDetails).cmsDeleteRows.PerformClick()
                                                               End Sub)
        ' A credential with no value in the file yet shows an empty value.
        oDatabase.ExecuteSQLQuery("INSERT INTO credentials (ENVID,PropName) VALUES (@p0,'Token')", iQA)
        ' No edit is made, but the save prompt is still answered Yes, so the grid's rows,
        ' including Token with its empty value, are written back.
        ShowEnvironment(frmMain.CredentialsToolStripMenuItem, Nothing)
        Assert.Equal({"User", "*URL", "*Token"}, TestDatabase.Column(oDatabase, sNames, iQA))
        frmMain.Close()
    End Sub
End Class
