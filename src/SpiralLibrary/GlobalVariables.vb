''' <summary>
''' State shared by the program, its forms and the runner: the open project and the run state.
''' </summary>
Public Module GlobalVariables
    Public ProjectID As Integer
    Public ProjectDirectory As String = ""
    Public ProjectName As String = ""
    Public ProjectPath As String = ""
    Public InstallationPath As String = AppDomain.CurrentDomain.BaseDirectory
    Public TestingTool As String = ""
    Public TestingToolId As Integer
    Public TestExecutionStatus As String = ""
    Public ActiveObjectMap As String = ""
    Public UserRole As String = ""
    Public ObjectRepositoryPath As String = ""
    Public ALMProjectName As String = ""
    Public ALMTestPlanPath As String = ""
    Public AutomationTools As New Dictionary(Of Integer, String)
    Public AutomationToolsFullName As New Dictionary(Of Integer, String)
    Public objRuntimeTestData As New Dictionary(Of String, String)

    ''' <summary>Adds the key to the runtime test data, or updates its value when it is there.</summary>
    Public Sub GlobalTestDataAddUpdate(ByVal sKey As String, ByVal sValue As String)
        objRuntimeTestData(sKey) = sValue
    End Sub
End Module
