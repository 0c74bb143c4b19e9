Imports SpiralTest

Public Class ProjectJobsTests
    Private Shared Sub AddLoginComponent(ByVal oDatabase As SpiralDatabase)
        oDatabase.AddObjectMapPath("Web")
        oDatabase.AddOjbectPage("Login", 3, oDatabase.getObjectPathID("Web"), 0)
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
        Assert.Equal({"WebEdit::UserName", "WebButton::Go"}, oDatabase.Import("SELECT ObjectName FROM objectsinfo WHERE ProjectID=@p0 ORDER BY SrNo", GlobalVariables.ProjectID).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        Assert.Equal({"Browser", "WebEdit::UserName", "WebEdit::User"}, oDatabase.Import("SELECT ObjectName FROM componentsteps WHERE ProjectID=@p0 ORDER BY SrNo", GlobalVariables.ProjectID).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub AutomationProjectSyncWritesPageObjectComponentAndTestCaseFromTheTemplates()
        Dim oDatabase = TestDatabase.NewProject()
        AddLoginComponent(oDatabase)
        oDatabase.AddTestScriptPath("Smoke")
        oDatabase.AddTestScript("LoginTest", oDatabase.getTestScriptPathID("Smoke"))
        oDatabase.ExecuteSQLQuery("INSERT INTO scriptsteps VALUES (1,@p0,@p1,'Common','SignIn','','Sign in','User:ann','')", oDatabase.getTestScriptID("LoginTest"), GlobalVariables.ProjectID)
        ' The program reads its templates as "<working folder>\JavaTest.txt" and writes into the
        ' user's checkout under C:/SVN/... of the working folder.
        Dim sWork As String = IO.Path.Combine(IO.Path.GetTempPath(), GlobalVariables.ProjectName)
        Dim sJava As String = IO.Path.Combine(sWork, "C:/SVN/Functional_Automation/JAVA/Projects", GlobalVariables.ProjectName, "src/project")
        For Each sFolder As String In {"pageobjects", "testcases", "functions"}
            IO.Directory.CreateDirectory(IO.Path.Combine(sJava, sFolder))
        Next
        Dim sShipped As String = AppDomain.CurrentDomain.BaseDirectory
        For Each sTemplate As String In {"JavaTest.txt", "JavaTestComponent.txt"}
            IO.File.Copy(IO.Path.Combine(sShipped, sTemplate), sWork & "\" & sTemplate)
        Next
        Dim sPrevious As String = IO.Directory.GetCurrentDirectory()
        IO.Directory.SetCurrentDirectory(sWork)
        Try
            SpiralTest.My.MyProject.Forms.SpiralParent.AutomationProjectSyncToolStripMenuItem.PerformClick()
        Finally
            IO.Directory.SetCurrentDirectory(sPrevious)
        End Try
        Dim sPage As String = IO.File.ReadAllText(IO.Path.Combine(sJava, "pageobjects/Login.java"))
        Assert.Contains("public static String WebEdit_User=""xpath=//input[@id='user']"";", sPage)
        Dim sComponent As String = IO.File.ReadAllText(IO.Path.Combine(sJava, "functions/Common.java"))
        Assert.Contains("public class Common {", sComponent)
        Assert.Contains("public static void SignIn(Map<String, String> dicTestData)", sComponent)
        Assert.Contains("BrowserOp.openApplication(""http://site.test"",""chrome"");", sComponent)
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
        Dim dtExported As DataTable = New SpiralExcel().Import("C:\Users\fenverel\Desktop\TestCasesForALM\Exported_TestCases.xls").Tables(0)
        Assert.Equal({"Step Name", "Description", "Expected"}, dtExported.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal({"Step 0", "Open the site", "Site shows"}, dtExported.Rows(0).ItemArray.Select(Function(v) v.ToString).ToArray())
        Assert.Equal(3, dtExported.Rows.Count)
    End Sub
End Class
