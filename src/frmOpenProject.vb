' Lets the user pick a project and open it. On load, GetProjects connects to the database server
' typed on the form and fills the combo box with a project list chosen by the user's role.
' Opening, whether through the button or a direct ButtonClickSimulation call, copies the selected
' project's ID, testing tool, role and ALM details into GlobalVariables. It then refreshes the
' main window, writes an audit row and closes the form.
Imports SpiralLibrary
Public Class frmOpenProject

    ''' <summary>
    ''' Form-level database object used only for the audit insert; the project lookups in
    ''' ButtonClickSimulation use their own SpiralDatabase instance.
    ''' </summary>
    Dim objUTAF As New SpiralDatabase()
    Private Sub GetProjects()
        Dim objUTAFDB = New SpiralDatabase()
        ' Cleared first so the list holds only this call's results, and stays empty if the
        ' connection fails.
        cmbProjects.Items.Clear()
        Dim bConnect As Boolean = objUTAFDB.ConnectDB(txtDatabaseServer.Text.Trim(), "SpiralTest", "", "")
        If bConnect = True Then
            Dim sRoleName As String = objUTAFDB.getUserRole()
            Dim lstProjects As List(Of String)
            ' Any role name containing "Admin", such as "ProjectAdmin", gets every project; other
            ' roles get the list from getProjectsList.
            If (sRoleName.Contains("Admin") = True) Then
                lstProjects = objUTAFDB.getAllProjectsList()
            Else
                lstProjects = objUTAFDB.getProjectsList()
            End If

            If lstProjects.Count <> 0 Then
                For Each projects As String In lstProjects
                    cmbProjects.Items.Add(projects)
                Next
            End If
        Else
            MessageBox.Show("Please enter valid details.")
        End If
    End Sub

    Private Sub btnOpenProject_Click(sender As Object, e As EventArgs) Handles btnOpenProject.Click
        Try
            ButtonClickSimulation()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub ButtonClickSimulation()
        ' With nothing selected, SelectedItem is Nothing, which VB's late-bound comparison treats
        ' as equal to "", so that case also shows the prompt below.
        If cmbProjects.SelectedItem <> "" Then
            GlobalFunctions.DisplayMessage("Opening the Project", MessageType.None)
            GlobalVariables.ProjectName = cmbProjects.SelectedItem
            GlobalVariables.ProjectDirectory = "C:\\Temp\\" & GlobalVariables.ProjectName
            Dim m_objDB As New SpiralDatabase()
            Dim iProjectID As Integer = m_objDB.getProjectID(cmbProjects.SelectedItem)
            Dim sTestingTool As String = m_objDB.getAutomationTool(cmbProjects.SelectedItem)
            GlobalVariables.UserRole = m_objDB.getUserRole()
            GlobalVariables.ProjectID = iProjectID
            GlobalVariables.TestingTool = sTestingTool
            GlobalVariables.ALMProjectName = m_objDB.getALMProjectName(cmbProjects.SelectedItem)
            GlobalVariables.ALMTestPlanPath = m_objDB.getALMProjectPath(cmbProjects.SelectedItem)
            ' Runs only after every project global above has been assigned.
            SpiralParent.EnableProjectSpecificSettings()
            GlobalFunctions.RefreshProject()
            ' Single quotes in the user name and project name are doubled so they fit inside the
            ' SQL literals; the login time is month/day/year with a 24-hour clock.
            Dim sQuery As String = "INSERT INTO audit (LanID,LoginTime,ProjectName) VALUES ('" + System.Environment.UserName.Replace("'", "''") + "','" + DateTime.Now.ToString("MM/dd/yyyy HH:mm:ss") + "','" + GlobalVariables.ProjectName.Replace("'", "''") + "')"
            objUTAF.ExecuteSQLQuery(sQuery)
            Me.Close()
        Else
            MessageBox.Show("Select the project name from list box.")
        End If
    End Sub


    Private Function UpdateAuditTable(ByVal sProjectID As String)
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmOpenProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetProjects()
    End Sub
End Class
