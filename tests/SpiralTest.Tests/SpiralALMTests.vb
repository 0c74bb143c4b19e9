Imports ALM
Imports SpiralALM

Public Class ALMUploadTests
    ''' <summary>
    ''' Creates script Login in folder Smoke with its ALM fields filled and Sync=1, adds two steps,
    ''' and gives a server URL built from the project name. Each new project therefore gets its own
    ''' server. The user added here is the one that Upload and the checks log in as.
    ''' </summary>
    Private Shared Function NewScript(ByVal oDatabase As SpiralDatabase) As String
        oDatabase.AddTestScriptPath("Smoke")
        oDatabase.AddTestScript("Login", oDatabase.getTestScriptPathID("Smoke"))
        Dim iScriptID As Integer = oDatabase.getTestScriptID("Login")
        oDatabase.ExecuteSQLQuery("UPDATE testscripts SET Description='Logs in', ALMPath='Web\Login', TestStatus='Ready', TestType='MANUAL', TestSource='Spiral', Sync=1 WHERE ID=@p0", iScriptID)
        oDatabase.ExecuteSQLQuery("INSERT INTO scriptsteps VALUES (1,@p0,@p1,'Common','OpenSite','','Open the site','',''), (2,@p0,@p1,'Common','SignIn','Users','Sign in','','')", iScriptID, GlobalVariables.ProjectID)
        Dim sServer As String = "http://alm.test/" & GlobalVariables.ProjectName
        AlmConnection.AddUser(sServer, "tester", "secret")
        Return sServer
    End Function

    Private Shared Sub Upload(ByVal sServer As String, ByVal sPassword As String)
        Using frmUpload As New ALMUpload("", "", Nothing)
            frmUpload.txtServerUrl.Text = sServer
            frmUpload.txtUser.Text = "tester"
            frmUpload.txtPassword.Text = sPassword
            frmUpload.txtDomain.Text = "QA"
            frmUpload.txtProject.Text = "Spiral"
            frmUpload.txtTestPlanPath.Text = "Subject\Spiral"
            frmUpload.Show()
            frmUpload.btnUpload.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub UploadSendsTheMarkedScriptWithItsStepsAndClearsSync()
        Dim oDatabase = TestDatabase.NewProject()
        Dim sServer As String = NewScript(oDatabase)
        Upload(sServer, "secret")
        Dim oServer As New AlmConnection(sServer)
        Assert.True(oServer.Login("tester", "secret", "QA", "Spiral"))
        Dim oTest As AlmTest = Assert.Single(oServer.GetTests())
        Assert.Equal("Login", oTest.Name)
        ' The folder is the form's test plan path followed by the script's ALMPath: Subject\Spiral
        ' plus Web\Login.
        Assert.Equal("Subject\Spiral\Web\Login", oTest.Folder)
        Assert.Equal({"Logs in", "Ready", "MANUAL", "Spiral"}, {oTest.Description, oTest.Status, oTest.Type, oTest.Source})
        Assert.Equal({"OpenSite", "SignIn"}, oTest.Steps.Select(Function(s) s.Name).ToArray())
        Assert.Equal("Sign in", oTest.Steps(1).Description)
        ' After a successful upload, Sync is reset to 0.
        Assert.Equal(0, oDatabase.Import("SELECT Sync FROM testscripts WHERE TestScriptName='Login' AND ProjectID=@p0", GlobalVariables.ProjectID).Tables(0).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AWrongPasswordUploadsNothing()
        Dim oDatabase = TestDatabase.NewProject()
        Dim sServer As String = NewScript(oDatabase)
        Upload(sServer, "wrong")
        Dim oServer As New AlmConnection(sServer)
        ' The check logs in with the right password, so an empty list means nothing was sent. It
        ' does not mean the check failed to log in.
        Assert.True(oServer.Login("tester", "secret", "QA", "Spiral"))
        Assert.Empty(oServer.GetTests())
        ' Sync stays 1, so the script is still marked for the next upload.
        Assert.Equal(1, oDatabase.Import("SELECT Sync FROM testscripts WHERE TestScriptName='Login' AND ProjectID=@p0", GlobalVariables.ProjectID).Tables(0).Rows(0)(0))
    End Sub
End Class
