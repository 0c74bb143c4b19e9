''' <summary>Connects to the database that src/Database/db-up.sh brings up and opens a new project for a test.</summary>
Public Module TestDatabase
    Public Function NewProject() As SpiralDatabase
        Dim oDatabase As New SpiralDatabase()
        Assert.True(oDatabase.ConnectDB("dbserver.example\SQLEXPRESS", "SpiralTest", "", ""))
        GlobalVariables.TestingTool = "Selenium"
        Dim sName As String = "Test" & Guid.NewGuid().ToString("N")
        oDatabase.AddProject(sName)
        GlobalVariables.ProjectName = sName
        GlobalVariables.ProjectID = oDatabase.getProjectID(sName)
        GlobalVariables.ProjectDirectory = IO.Path.Combine(IO.Path.GetTempPath(), sName)
        Return oDatabase
    End Function

    ''' <summary>The first column of a query whose @p0 is the project's ID and @p1, ... the values.</summary>
    Public Function Column(ByVal oDatabase As SpiralDatabase, ByVal sSql As String, ByVal ParamArray aValues() As Object) As String()
        Return oDatabase.Import(sSql, {CObj(GlobalVariables.ProjectID)}.Concat(aValues).ToArray()).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray()
    End Function
End Module

''' <summary>The main window with the test's project open in its tree.</summary>
Public Module MainWindow
    Public Function Open() As SpiralTest.SpiralParent
        Dim frmMain As SpiralTest.SpiralParent = SpiralTest.My.MyProject.Forms.SpiralParent
        frmMain.Show()
        frmMain.EnableProjectSpecificSettings()
        SpiralTest.GlobalFunctions.RefreshProject()
        Return frmMain
    End Function

    ''' <summary>The tree node under the project at that path of texts, e.g. "Test Scripts", "Smoke".</summary>
    Public Function Node(ByVal frmMain As SpiralTest.SpiralParent, ByVal ParamArray asPath() As String) As Windows.Forms.TreeNode
        Dim ndCurrent As Windows.Forms.TreeNode = frmMain.tvwProjectExplorer.Nodes(0).Nodes(0)
        For Each sText As String In asPath
            ndCurrent = ndCurrent.Nodes.Cast(Of Windows.Forms.TreeNode).First(Function(n) n.Text = sText)
        Next
        Return ndCurrent
    End Function

    ''' <summary>Raises an event of a control through its own On... method, as the mouse does.</summary>
    Public Sub Raise(ByVal oControl As Windows.Forms.Control, ByVal sEvent As String, ByVal eArgs As EventArgs)
        oControl.GetType().GetMethod("On" & sEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oControl, {eArgs})
    End Sub

    Public Function Tabs(ByVal frmMain As SpiralTest.SpiralParent) As String()
        Return frmMain.tabMain.TabPages.Cast(Of Windows.Forms.TabPage).Select(Function(p) p.Text).ToArray()
    End Function

    Public Function Texts(ByVal ndParent As Windows.Forms.TreeNode) As String()
        Return ndParent.Nodes.Cast(Of Windows.Forms.TreeNode).Select(Function(n) n.Text).ToArray()
    End Function
End Module
