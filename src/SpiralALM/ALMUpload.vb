Imports ALM

''' <summary>
''' ALM Sync: uploads test scripts to the ALM test plan, one script, every script of a folder, or
''' (from the Project menu) every script marked for sync. Each test carries the script's fields and
''' one design step per script step; an uploaded script is marked synced.
''' </summary>
Public Class ALMUpload
    ''' <summary>
    ''' Together with sItemType, this picks which scripts ScriptsToUpload returns.
    ''' </summary>
    Private ReadOnly sItemName As String
    ''' <summary>
    ''' "TestScripts" means one script, "TestScriptsFolder" means a folder, and any other value,
    ''' such as "", means all scripts marked for sync.
    ''' </summary>
    Private ReadOnly sItemType As String
    Private ReadOnly objUTAF As New SpiralDatabase

    Public Sub New(ByVal strItemName As String, ByVal strItemType As String, ByVal frmParent As Form)
        InitializeComponent()
        sItemName = strItemName
        sItemType = strItemType
        ' An owned form stays above its owner and is closed or minimized with it.
        Me.Owner = frmParent
        ' The fields are prefilled from the saved project properties. Edits here apply to this
        ' upload only and are not saved.
        txtProject.Text = GlobalVariables.ALMProjectName
        txtTestPlanPath.Text = GlobalVariables.ALMTestPlanPath
        lblItem.Text = If(sItemType = "", "Scripts marked for sync", sItemName)
    End Sub

    ''' <summary>The names of the scripts to upload.</summary>
    Private Function ScriptsToUpload() As List(Of String)
        Select Case sItemType
            Case "TestScripts"
                Return New List(Of String) From {sItemName}
            Case "TestScriptsFolder"
                ' The folder name is turned into its path ID, then the folder's scripts are listed
                ' in ID order. An unknown folder name gives ID 0, because Scalar returns 0 when no
                ' row is found.
                Return objUTAF.getTestItemsList(objUTAF.getTestScriptPathID(sItemName), "Script")
            Case Else
                Dim lstNames As New List(Of String)
                ' Only scripts of the open project with Sync=1 are taken, oldest ID first.
                For Each drScript As DataRow In objUTAF.Import("SELECT TestScriptName FROM testscripts WHERE Sync=1 AND ProjectID=@p0 ORDER BY ID", GlobalVariables.ProjectID).Tables(0).Rows
                    lstNames.Add(drScript(0).ToString)
                Next
                Return lstNames
        End Select
    End Function

    Private Sub btnUpload_Click(sender As Object, e As EventArgs) Handles btnUpload.Click
        Try
            Dim oConnection As New AlmConnection(txtServerUrl.Text)
            ' The login is checked before anything is read or sent, so a failed login uploads
            ' nothing and leaves every Sync flag as it was.
            If Not oConnection.Login(txtUser.Text, txtPassword.Text, txtDomain.Text, txtProject.Text) Then
                UtilFunctions.ShowMessage("ALM login failed for " & txtUser.Text & "; nothing was uploaded.")
                Exit Sub
            End If
            For Each sScript As String In ScriptsToUpload()
                ' The script's row is read again by name within the open project, to get its ID
                ' and the fields for the ALM test.
                Dim dtScript As DataTable = objUTAF.Import("SELECT ID, Description, ALMPath, TestStatus, TestType, TestSource FROM testscripts WHERE TestScriptName=@p0 AND ProjectID=@p1", sScript, GlobalVariables.ProjectID).Tables(0)
                ' A name with no row, for example a script deleted after the list was built, is
                ' skipped.
                If dtScript.Rows.Count = 0 Then Continue For
                Dim drScript As DataRow = dtScript.Rows(0)
                ' The folder is the plan path joined with the script's ALMPath, with "/" turned
                ' into "\". For example, "Subject\Reg" and "Login/Smoke" give
                ' "Subject\Reg\Login\Smoke". Path.Combine returns ALMPath alone when it starts
                ' with "\" or "/", so such a path replaces the plan path.
                Dim oTest As New AlmTest With {.Name = sScript, .Description = drScript("Description").ToString,
                    .Folder = IO.Path.Combine(txtTestPlanPath.Text, drScript("ALMPath").ToString).Replace("/", "\"),
                    .Status = drScript("TestStatus").ToString, .Type = drScript("TestType").ToString, .Source = drScript("TestSource").ToString}
                ' There is one design step per script step, in the steps' ID order. The column
                ' name Descritpion is used as it stands in the query.
                For Each drStep As DataRow In objUTAF.Import("SELECT StepName, Descritpion FROM scriptsteps WHERE ScriptID=@p0 AND ProjectID=@p1 ORDER BY ID", drScript("ID"), GlobalVariables.ProjectID).Tables(0).Rows
                    oTest.Steps.Add(New AlmDesignStep With {.Name = drStep(0).ToString, .Description = drStep(1).ToString})
                Next
                oConnection.AddTest(oTest)
                ' The flag is cleared only after AddTest returns. If AddTest throws, the loop
                ' stops: scripts already sent stay cleared and the rest keep their flag. This runs
                ' for every item type, so uploading a single script also clears its flag.
                objUTAF.ExecuteSQLQuery("UPDATE testscripts SET Sync=0 WHERE ID=@p0", drScript("ID"))
                UtilFunctions.ShowMessage("Uploaded " & sScript & " to ALM")
            Next
            ' The form closes only when every script went through. On an error it stays open with
            ' the fields filled in.
            Me.Close()
        Catch ex As Exception
            UtilFunctions.ShowMessage("ALM upload failed: " & ex.Message)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
