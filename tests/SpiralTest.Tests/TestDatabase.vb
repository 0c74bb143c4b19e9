''' <summary>Connects to the database that src/Database/db-up.sh brings up and opens a new project for a test.</summary>
Public Module TestDatabase
    Public Function NewProject() As SpiralDatabase
        Dim oDatabase As New SpiralDatabase()
        Assert.True(oDatabase.ConnetDB("dbserver.example\SQLEXPRESS", "SpiralTest", "", ""))
        GlobalVariables.TestingTool = "Selenium"
        Dim sName As String = "Test" & Guid.NewGuid().ToString("N")
        oDatabase.AddProject(sName)
        GlobalVariables.ProjectName = sName
        GlobalVariables.ProjectID = oDatabase.getProjecctID(sName)
        GlobalVariables.ProjectDirectory = IO.Path.Combine(IO.Path.GetTempPath(), sName)
        Return oDatabase
    End Function
End Module
