Imports SpiralTest

Public Class ProjectJobsTests
    Friend Shared Sub AddLoginComponent(ByVal oDatabase As SpiralDatabase)
        oDatabase.AddObjectMapPath("Web")
        oDatabase.AddObjectPage("Login", 3, oDatabase.getObjectPathID("Web"), 0)
        ' The page ID is looked up with the same second argument, 3, that AddObjectPage was given.
        ' The doubled quotes inside the SQL string store the xpath as //input[@id='user'].
        oDatabase.ExecuteSQLQuery("INSERT INTO objectsinfo VALUES (1,@p0,@p1,'WebEdit::User','xpath','//input[@id=''user'']',''),(2,@p0,@p1,'WebButton::Go','xpath','//button','')", oDatabase.getObjectPageID("Login", 3), GlobalVariables.ProjectID)
        oDatabase.AddTestScriptComponentPath("Common")
        oDatabase.AddTestScriptComponent("SignIn", oDatabase.getTestScriptComponentPathID("Common"))
        oDatabase.ExecuteSQLQuery("INSERT INTO componentsteps VALUES (1,@p0,@p1,'','Browser','StartWebApplication','http://site.test,chrome','','',''),(2,@p0,@p1,'Login','WebEdit::User','SetText','PV#User','','',''),(3,@p0,@p1,'Other','WebEdit::User','SetText','x','','','')",
                                  oDatabase.getTestScriptComponentID("SignIn", oDatabase.getTestScriptComponentPathID("Common")), GlobalVariables.ProjectID)
    End Sub

    <Fact>
    Public Sub RenamingAnObjectChangesItsPageAndTheStepsThatUseItThere()
        Dim oDatabase = TestDatabase.NewProject()
        AddLoginComponent(oDatabase)
        Using dlgRename As New dlgRenameObject("Login", "WebEdit::User")
            dlgRename.Show()
            dlgRename.txtObjectName.Text = "WebEdit::UserName"
            dlgRename.btnRenameObject.PerformClick()
        End Using
        ' Only the object row on Login is renamed; WebButton::Go keeps its name and its place by
        ' SrNo.
        Assert.Equal({"WebEdit::UserName", "WebButton::Go"}, oDatabase.Import("SELECT ObjectName FROM objectsinfo WHERE ProjectID=@p0 ORDER BY SrNo", GlobalVariables.ProjectID).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        ' Step 1 has no object to rename. Step 2 uses the object on page Login and takes the new
        ' name. Step 3 names the same object on page Other and keeps WebEdit::User.
        Assert.Equal({"Browser", "WebEdit::UserName", "WebEdit::User"}, oDatabase.Import("SELECT ObjectName FROM componentsteps WHERE ProjectID=@p0 ORDER BY SrNo", GlobalVariables.ProjectID).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub AutomationProjectSyncWritesPageObjectComponentAndTestCaseFromTheTemplates()
        Dim oDatabase = TestDatabase.NewProject()
        AddLoginComponent(oDatabase)
        ' Step 4 uses a WebTable object that has no row in objectsinfo. The expected output at the
        ' GetCellData check still refers to Login.WebTable_Orders and passes "Orders", the part
        ' after the ::.
        oDatabase.ExecuteSQLQuery("INSERT INTO componentsteps VALUES (4,@p0,@p1,'Login','WebTable::Orders','GetCellData','Cell','','','')", oDatabase.getTestScriptComponentID("SignIn", oDatabase.getTestScriptComponentPathID("Common")), GlobalVariables.ProjectID)
        oDatabase.AddTestScriptPath("Smoke")
        oDatabase.AddTestScript("LoginTest", oDatabase.getTestScriptPathID("Smoke"))
        ' The step calls SignIn of Common with the test data 'User:ann'. The test case file is
        ' expected to split this at the colon into a key and a value for dicTestData.
        oDatabase.ExecuteSQLQuery("INSERT INTO scriptsteps VALUES (1,@p0,@p1,'Common','SignIn','','Sign in','User:ann','')", oDatabase.getTestScriptID("LoginTest"), GlobalVariables.ProjectID)
        ' The program reads its templates as "<working folder>\JavaTest.txt" and writes into the
        ' user's checkout under C:/SVN/... of the working folder.
        Dim sWork As String = IO.Path.Combine(IO.Path.GetTempPath(), GlobalVariables.ProjectName)
        Dim sJava As String = IO.Path.Combine(sWork, "C:/SVN/Functional_Automation/JAVA/Projects", GlobalVariables.ProjectName, "src/project")
        ' The sync is expected to write into these three subfolders, so they are made before it
        ' runs.
        For Each sFolder As String In {"pageobjects", "testcases", "functions"}
            IO.Directory.CreateDirectory(IO.Path.Combine(sJava, sFolder))
        Next
        Dim sShipped As String = AppDomain.CurrentDomain.BaseDirectory
        For Each sTemplate As String In {"JavaTest.txt", "JavaTestComponent.txt"}
            ' File.Copy throws when the target exists, so the working folder must not already hold
            ' these templates from an earlier run.
            IO.File.Copy(IO.Path.Combine(sShipped, sTemplate), sWork & "\" & sTemplate)
        Next
        ' The current directory is process-wide. Tests in this assembly do not run in parallel,
        ' and the Finally block restores it even if the sync throws, so later tests do not run in
        ' the temporary folder.
        Dim sPrevious As String = IO.Directory.GetCurrentDirectory()
        IO.Directory.SetCurrentDirectory(sWork)
        Try
            ' This is the default SpiralParent instance from My.Forms, the same one the other
            ' tests use.
            SpiralTest.My.MyProject.Forms.SpiralParent.AutomationProjectSyncToolStripMenuItem.PerformClick()
        Finally
            IO.Directory.SetCurrentDirectory(sPrevious)
        End Try
        Dim sPage As String = IO.File.ReadAllText(IO.Path.Combine(sJava, "pageobjects/Login.java"))
        ' Each object becomes a string field: :: is replaced by _ and the locator type and value
        ' are joined with =. For example, WebEdit::User with xpath //input[@id='user'] gives
        ' WebEdit_User="xpath=//input[@id='user']".
        Assert.Contains("public static String WebEdit_User=""xpath=//input[@id='user']"";", sPage)
        Dim sComponent As String = IO.File.ReadAllText(IO.Path.Combine(sJava, "functions/Common.java"))
        Assert.Contains("public class Common {", sComponent)
        Assert.Contains("public static void SignIn(Map<String, String> dicTestData)", sComponent)
        ' The comma-separated data of StartWebApplication is split into two quoted arguments, the
        ' URL and the browser.
        Assert.Contains("BrowserOp.openApplication(""http://site.test"",""chrome"");", sComponent)
        Assert.Contains("ObjectOp.getTableCellData(""WebTable_Orders"",Login.WebTable_Orders,""Orders"",dicTestData.get(""Cell""));", sComponent)
        Dim sTest As String = IO.File.ReadAllText(IO.Path.Combine(sJava, "testcases/LoginTest.java"))
        Assert.Contains("public class LoginTest {", sTest)
        Assert.Contains("public void LoginTest_Test()", sTest)
        Assert.Contains("dicTestData.put(""User"", ""ann"");", sTest)
        Assert.Contains("Common.SignIn(dicTestData);", sTest)
    End Sub

    <Fact>
    Public Sub ExportTestStepDescriptionWritesTheStepsToAReadableWorkbook()
        Dim oDatabase = TestDatabase.NewProject()
        AddLoginComponent(oDatabase)
        oDatabase.ExecuteSQLQuery("UPDATE componentsteps SET Steps='Open the site:::Site shows' WHERE SrNo=1 AND ProjectID=@p0", GlobalVariables.ProjectID)
        Dim frmMain As SpiralParent = SpiralTest.My.MyProject.Forms.SpiralParent
        frmMain.Show()
        frmMain.OpenTable("Common\SignIn", TableType.StepTables, "", True)
        frmMain.ExportTestStepDescriptionToolStripMenuItem.PerformClick()
        frmMain.Close()
        ' The export goes to a fixed place on the desktop, so the test reads it from there.
        Dim dtExported As DataTable = New SpiralExcel().Import(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "TestCasesForALM", "Exported_TestCases.xls")).Tables(0)
        Assert.Equal({"Step Name", "Description", "Expected"}, dtExported.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal({"Step 0", "Open the site", "Site shows"}, dtExported.Rows(0).ItemArray.Select(Function(v) v.ToString).ToArray())
        ' There is one row per component step, and the three rows from AddLoginComponent are named
        ' from Step 0 upward.
        Assert.Equal(3, dtExported.Rows.Count)
    End Sub

    ''' <summary>Writes an .xls whose first row holds the column names, and gives its path.</summary>
    Private Shared Function Workbook(ByVal asColumns As String(), ByVal ParamArray aRows()() As String) As String
        ' Each row is added as an array of values in column order, and DataRowCollection.Add
        ' throws if a row has more values than there are columns.
        Dim dtSheet As New DataTable("Sheet1")
        For Each sColumn As String In asColumns
            dtSheet.Columns.Add(sColumn)
        Next
        For Each asRow As String() In aRows
            dtSheet.Rows.Add(asRow)
        Next
        Dim dsBook As New DataSet()
        dsBook.Tables.Add(dtSheet)
        ' A new GUID in the name keeps each workbook at a path no earlier test has used.
        Dim sPath As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Dim oExcel As New SpiralExcel()
        oExcel.Export(dsBook, sPath)
        Return sPath
    End Function

    ''' <summary>Selects the tab, opens the Project menu (which enables its imports) and answers the file dialog of the item.</summary>
    Private Shared Sub Import(ByVal frmMain As SpiralParent, ByVal iTab As Integer, ByVal mnuImport As Windows.Forms.ToolStripMenuItem, ByVal sWorkbook As String)
        frmMain.tabMain.SelectedIndex = iTab
        frmMain.ProjectToolStripMenuItem.PerformClick()
        ' The answer is queued before the click, because the click does not return until its file
        ' dialog is closed. Modal answers it from a timer while the dialog's loop runs.
        Modal.OpenFile(sWorkbook)
        mnuImport.PerformClick()
        ' Done throws if the dialog never opened or had no Open button.
        Modal.Done()
        ' SaveTable runs after the import, and the assertions that follow read the database.
        frmMain.SaveTable()
    End Sub

    <Fact>
    Public Sub ImportsFillStepDescriptionsTestDataAndTestScriptsAndExportWritesTheTestData()
        Dim oDatabase = TestDatabase.NewProject()
        AddLoginComponent(oDatabase)
        oDatabase.AddTestDataFolderPath("Data")
        ' New Table with no columns gives a test data table with one unnamed column.
        oDatabase.ExecuteSQLQuery("INSERT INTO testdata (TestDataTableName,ProjectID,FolderPath) VALUES ('Users',@p0,@p1)", GlobalVariables.ProjectID, oDatabase.getTestDataPathID("Data"))
        oDatabase.ExecuteSQLQuery("INSERT INTO testdatacolumns VALUES (1,'',@p1,@p0)", GlobalVariables.ProjectID, oDatabase.getTestDataFileID("Users"))
        Dim frmMain As SpiralParent = MainWindow.Open()
        frmMain.OpenTable("Common\SignIn", TableType.StepTables, "", True)
        frmMain.OpenTable("Users", TableType.TestData, "", True)
        ' The imported row becomes component step 4, after the three from AddLoginComponent. The
        ' expected CONCAT_WS result "CloseBrowser||Close the site" has an empty middle field, so
        ' ReUsableOutputData must be an empty string, not NULL, because CONCAT_WS skips NULLs.
        Import(frmMain, 0, frmMain.ImportStepDescription, Workbook({"Step Name", "Description", "Expected"}, {"Step 1", "Close the site", "CloseBrowser"}))
        Assert.Equal({"CloseBrowser||Close the site"}, TestDatabase.Column(oDatabase, "SELECT CONCAT_WS('|',Action,ReUsableOutputData,Steps) FROM componentsteps WHERE ProjectID=@p0 AND SrNo=4"))
        Import(frmMain, 1, frmMain.ImportTestData, Workbook({"TestCaseName", "UserName", "Password"}, {"LoginScript", "ann", "a\b"}))
        ' The unnamed column is gone and only the data columns remain, so TestCaseName is not kept
        ' as a column.
        Assert.Equal({"UserName", "Password"}, oDatabase.getTestDataColumnList(oDatabase.getTestDataFileID("Users")).ToArray())
        ' This import is driven directly, with no tab selection or SaveTable around it.
        Modal.OpenFile(Workbook({"Name", "ALM Path", "Folder", "Description", "Status", "Type", "Source"}, {"Imported", "Subject\Smoke", "Smoke", "Signs in", "Ready", "Manual", "xls"}))
        frmMain.ImportTestScriptsToolStripMenuItem.PerformClick()
        Modal.Done()
        ' The Folder column "Smoke" decides FolderPath, which is matched here against the ID of
        ' the existing Smoke path.
        Assert.Equal({"Imported|Subject\Smoke|Signs in|Ready|Manual|xls"}, TestDatabase.Column(oDatabase, "SELECT CONCAT_WS('|',TestScriptName,ALMPath,Description,TestStatus,TestType,TestSource) FROM testscripts WHERE ProjectID=@p0 AND FolderPath=@p1", oDatabase.getTestScriptPathID("Smoke")))
        frmMain.ExportTestDataToolStripMenuItem.PerformClick()
        frmMain.Close()
        Dim dsExported As New DataSet()
        ' The export is read from a fixed folder named after the project.
        dsExported.ReadXml("F:\\Resources\\TestData\\" & GlobalVariables.ProjectName & "\\Users.xml")
        ' The first row starts with the test case name, followed by the data values, and the
        ' backslash in a\b is kept.
        Assert.Equal({"LoginScript", "ann", "a\b"}, dsExported.Tables("TestData").Rows(0).ItemArray.Select(Function(v) v.ToString).ToArray())
    End Sub
End Class
