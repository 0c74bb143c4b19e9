Imports SpiralRunner
Imports System.Windows.Forms

''' <summary>
''' Each test builds a project in the database, runs its login script through RunOptionFrm.Run, and
''' reads the outcome back from the result tables, the day's .xls log, the Logs tree and
''' GlobalVariables.
''' </summary>
Public Class RunOptionFrmTests
    ''' <summary>
    ''' A project with a login page, its object map, a component that opens, types, selects, clicks
    ''' and verifies (plus a commented step), a test data table and a script that runs it.
    ''' </summary>
    Private Shared Function NewLoginScript(ByVal sButtonXpath As String) As SpiralDatabase
        Dim oDatabase = TestDatabase.NewProject()
        ' The page goes to the temp folder under the project's name; clicking Go writes the user
        ' box value, a slash and the selected role into div out, so user ann with role Guest shows
        ' ann/Guest.
        Dim sPage As String = IO.Path.Combine(IO.Path.GetTempPath(), GlobalVariables.ProjectName & ".html")
        IO.File.WriteAllText(sPage, "<html><body><input id='user'><select id='role'><option>Admin</option><option>Guest</option></select>" &
            "<button id='go' onclick=""document.getElementById('out').textContent=document.getElementById('user').value+'/'+document.getElementById('role').value"">Go</button><div id='out'></div></body></html>")
        Dim iProject As Integer = GlobalVariables.ProjectID
        oDatabase.AddObjectMapPath("Web")
        oDatabase.AddObjectPage("Login", 3, oDatabase.getObjectPathID("Web"), 0)
        ' Four objects of page Login, one per locator used here: id, css and two xpaths; only the
        ' button's xpath comes from the argument, so a test can point it at no element.
        oDatabase.ExecuteSQLQuery("INSERT INTO objectsinfo VALUES (1,@p0,@p1,'WebEdit::User','id','user',''),(2,@p0,@p1,'WebSelect::Role','css','#role','')," &
            "(3,@p0,@p1,'WebButton::Go','xpath',@p2,''),(4,@p0,@p1,'XMLElement::Out','xpath','//div[@id=''out'']','')", oDatabase.getObjectPageID("Login", 3), iProject, sButtonXpath)
        oDatabase.AddTestScriptComponentPath("Common")
        oDatabase.AddTestScriptComponent("SignIn", oDatabase.getTestScriptComponentPathID("Common"))
        ' Six steps: open the page in chrome, type PV#UserName, pick Guest, click
        ' WebButton::Missing, click Go, and verify div out against PV#Expected, keeping its text
        ' as Shown. Step 4 names an object that is not in the map and carries YES as its last
        ' value, so a passing run shows commented steps are skipped.
        oDatabase.ExecuteSQLQuery("INSERT INTO componentsteps VALUES (1,@p0,@p1,'','Browser','StartWebApplication',@p2,'','Open',''),(2,@p0,@p1,'Login','WebEdit::User','SetText','PV#UserName','','',''),(3,@p0,@p1,'Login','WebSelect::Role','SelectItemFromList','Guest','','','')," &
            "(4,@p0,@p1,'Login','WebButton::Missing','Click','','','','YES'),(5,@p0,@p1,'Login','WebButton::Go','Click','','','',''),(6,@p0,@p1,'Login','XMLElement::Out','VerifyXMLValueByXPath','PV#Expected','Shown','','')",
            oDatabase.getTestScriptComponentID("SignIn", oDatabase.getTestScriptComponentPathID("Common")), iProject, "file://" & sPage & ",chrome")
        oDatabase.AddTestDataFolderPath("Data")
        oDatabase.ExecuteSQLQuery("INSERT INTO testdata (TestDataTableName,ProjectID,FolderPath) VALUES ('Users',@p0,@p1)", iProject, oDatabase.getTestDataPathID("Data"))
        Dim iTable As Integer = oDatabase.getTestDataFileID("Users")
        oDatabase.ExecuteSQLQuery("INSERT INTO testdatacolumns VALUES (1,'UserName',@p0,@p1)", iTable, iProject)
        ' In table Users, column 1 holds the test case name and column 2 the user name; only row 2
        ' is named LoginScript, so its ann, not row 1's bob, must reach PV#UserName for the verify
        ' to see ann/Guest.
        oDatabase.ExecuteSQLQuery("INSERT INTO testdatavalues VALUES (1,1,@p0,@p1,'Other'),(1,2,@p0,@p1,'bob'),(2,1,@p0,@p1,'LoginScript'),(2,2,@p0,@p1,'ann')", iTable, iProject)
        oDatabase.AddTestScriptPath("Smoke")
        oDatabase.AddTestScript("LoginScript", oDatabase.getTestScriptPathID("Smoke"))
        ' The script's single step runs Common\SignIn with data table Users and sets Expected to
        ' ann/Guest, which PV#Expected reads.
        oDatabase.ExecuteSQLQuery("INSERT INTO scriptsteps VALUES (1,@p0,@p1,'Common','SignIn','Users','Sign in','Expected:ann/Guest','')", oDatabase.getTestScriptID("LoginScript"), iProject)
        Return oDatabase
    End Function

    ''' <summary>The login script of NewLoginScript, run.</summary>
    Private Shared Function RunLoginScript(ByVal sButtonXpath As String) As SpiralDatabase
        Dim oDatabase = NewLoginScript(sButtonXpath)
        ' Run is called straight on the form, and Using disposes it once the run returns.
        Using frmRun As New RunOptionFrm("", "", "Test Scripts", "LoginScript", Nothing)
            frmRun.Run("Test Scripts", "LoginScript", "")
        End Using
        Return oDatabase
    End Function

    <Fact>
    Public Sub ARunOfAScriptPassesAtEveryLevelAndSkipsCommentedSteps()
        Dim oDatabase = RunLoginScript("//button[@id='go']")
        Assert.Equal({"PASS"}, TestDatabase.Column(oDatabase, "SELECT Result FROM batchresults WHERE ProjectID=@p0"))
        Assert.Equal({"PASS"}, TestDatabase.Column(oDatabase, "SELECT Result FROM testscriptresults WHERE ProjectID=@p0"))
        ' Five results for six steps: the commented step 4 leaves no row.
        Assert.Equal({"PASS", "PASS", "PASS", "PASS", "PASS"}, TestDatabase.Column(oDatabase, "SELECT Result FROM testscriptcomponentresults WHERE ProjectID=@p0 ORDER BY ID"))
        Assert.Equal("ann/Guest", GlobalVariables.objRuntimeTestData("Shown"))
        Dim sTestSet As String = TestDatabase.Column(oDatabase, "SELECT TestSetName FROM testresults WHERE ProjectID=@p0")(0)
        ' The log path is built from today's month name and day and the test set name that
        ' testresults holds for this run.
        Dim sLog As String = GlobalVariables.ProjectDirectory & "\Logs\" & MonthName(Now.Month) & "\" & Now.Day & "\" & sTestSet & ".xls"
        Dim dtLog As DataTable = New SpiralExcel().Import(sLog).Tables(0)
        ' One log row per executed step, matching the five component results.
        Assert.Equal(5, dtLog.Rows.Count)
        Assert.All(dtLog.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("PASS", r("Result")))
    End Sub

    <Fact>
    Public Sub AWrongLocatorFailsTheStepScriptAndBatch()
        Dim oDatabase = RunLoginScript("//button[@id='nosuch']")
        Assert.Equal({"FAIL"}, TestDatabase.Column(oDatabase, "SELECT Result FROM batchresults WHERE ProjectID=@p0"))
        Assert.Equal({"FAIL"}, TestDatabase.Column(oDatabase, "SELECT Result FROM testscriptresults WHERE ProjectID=@p0"))
        ' Step 5's click fails as the fourth result; the verify step after it leaves no row, and
        ' the failure carries up to the script and the batch.
        Assert.Equal({"PASS", "PASS", "PASS", "FAIL"}, TestDatabase.Column(oDatabase, "SELECT Result FROM testscriptcomponentresults WHERE ProjectID=@p0 ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub ABreakpointHoldsTheRunAndStopEndsItThere()
        Dim oDatabase = NewLoginScript("//button[@id='go']")
        ' PAUSE in IsCommented makes step 3 a breakpoint, so steps 1 and 2 run before the hold.
        oDatabase.ExecuteSQLQuery("UPDATE componentsteps SET IsCommented='PAUSE' WHERE SrNo=3 AND ProjectID=@p0", GlobalVariables.ProjectID)
        ' Stop is pressed once the run holds at the breakpoint.
        Dim tmrStop As New Windows.Forms.Timer With {.Interval = 200}
        ' A Windows Forms timer ticks only while messages are pumped, so this handler can act only
        ' if the run keeps pumping messages while it holds; it stops itself after one switch to
        ' Stop.
        AddHandler tmrStop.Tick, Sub()
                                     If GlobalVariables.TestExecutionStatus = "Pause" Then
                                         GlobalVariables.TestExecutionStatus = "Stop"
                                         tmrStop.Stop()
                                     End If
                                 End Sub
        tmrStop.Start()
        Using frmRun As New RunOptionFrm("", "", "Test Scripts", "LoginScript", Nothing)
            frmRun.Run("Test Scripts", "LoginScript", "")
        End Using
        Assert.Equal({"PASS", "PASS"}, TestDatabase.Column(oDatabase, "SELECT Result FROM testscriptcomponentresults WHERE ProjectID=@p0 ORDER BY ID"))
        ' Stopping at the breakpoint marks both the script and the batch FAIL, and the status is
        ' left empty after the run.
        Assert.Equal({"FAIL", "FAIL"}, TestDatabase.Column(oDatabase, "SELECT Result FROM testscriptresults WHERE ProjectID=@p0 UNION ALL SELECT Result FROM batchresults WHERE ProjectID=@p0"))
        Assert.Equal("", GlobalVariables.TestExecutionStatus)
    End Sub

    ''' <summary>Double-clicks a node of the Logs tree and gives the grid of the tab it opens.</summary>
    Private Shared Function OpenLog(ByVal frmMain As SpiralTest.SpiralParent, ByVal ndLog As TreeNode) As DataGridView
        ' The node is selected before the double-click is raised, and the grid is taken from the
        ' last tab page, where the log just opened is expected.
        frmMain.tvwLogExplorer.SelectedNode = ndLog
        MainWindow.Raise(frmMain.tvwLogExplorer, "NodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(ndLog, MouseButtons.Left, 2, 0, 0))
        Return Modal.Controls(Of DataGridView)(frmMain.tabMain.TabPages(frmMain.tabMain.TabPages.Count - 1)).First()
    End Function

    <Fact>
    Public Sub TheLogsTreeOpensTheRunItsBatchAndItsScriptWithTheirResults()
        Dim oDatabase = RunLoginScript("//button[@id='go']")
        Dim frmMain As SpiralTest.SpiralParent = MainWindow.Open()
        ' Refresh is clicked so the tree is built after the run exists.
        frmMain.RefreshProjectToolStripMenuItem.PerformClick()
        ' Logs nest as year, month name, day and test set, checked in that order below.
        Dim ndTestSet As TreeNode = frmMain.tvwLogExplorer.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
        Assert.Equal({Now.Year.ToString, MonthName(Now.Month), Now.Day.ToString, TestDatabase.Column(oDatabase, "SELECT TestSetName FROM testresults WHERE ProjectID=@p0")(0)},
                     {ndTestSet.Parent.Parent.Parent.Text, ndTestSet.Parent.Parent.Text, ndTestSet.Parent.Text, ndTestSet.Text})
        Dim dgvLog As DataGridView = OpenLog(frmMain, ndTestSet)
        ' In the test set's grid and its child's, cell 1 holds the script name and cell 3 the
        ' result.
        Assert.Equal({"LoginScript", "PASS"}, {dgvLog.Rows(0).Cells(1).Value, dgvLog.Rows(0).Cells(3).Value})
        dgvLog = OpenLog(frmMain, ndTestSet.Nodes(0))
        Assert.Equal({"LoginScript", "PASS"}, {dgvLog.Rows(0).Cells(1).Value, dgvLog.Rows(0).Cells(3).Value})
        dgvLog = OpenLog(frmMain, ndTestSet.Nodes(0).Nodes(0))
        ' The script's own log lists one row per executed step; the grid's blank new row is left
        ' out.
        Assert.Equal({"PASS", "PASS", "PASS", "PASS", "PASS"}, dgvLog.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(3).Value).ToArray())
        ' The Logs tree offers Delete below its root, and not while no node is selected.
        Dim abOffered As New List(Of Boolean)
        For Each ndLog As TreeNode In {ndTestSet.Parent.Parent.Parent, ndTestSet.Parent.Parent, Nothing}
            frmMain.tvwLogExplorer.SelectedNode = ndLog
            ' Visible, read right after Show, tells whether the menu actually opened for the
            ' selected node.
            frmMain.cmsLogExplorer.Show(frmMain.tvwLogExplorer, Drawing.Point.Empty)
            abOffered.Add(frmMain.cmsLogExplorer.Visible)
            frmMain.cmsLogExplorer.Hide()
        Next
        Assert.Equal({False, True, False}, abOffered)
        frmMain.Close()
    End Sub
End Class
