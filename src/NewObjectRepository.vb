' Creates an object repository from a chosen XML object map and an automation tool. Choosing or
' typing a file raises TextChanged, which either fills the tool box from the file or clears both
' boxes. Create then maps the tool's full name to its ID and short name and builds the repository
' through NewProject. It also stores the tool in the global settings and the projects table, and
' closes any open object maps.
Imports System.Windows.Forms
Imports SpiralLibrary
Public Class NewObjectRepository

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetBounds((Screen.GetWorkingArea(Me).Width - Me.Width) / 2, Screen.GetWorkingArea(Me).Height / 2 - 0.75 * (Me.Height), Me.Width, Me.Height)
    End Sub
    Private Sub btnObjectMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjectMap.Click
        Dim dlgNewRepository As OpenFileDialog = New OpenFileDialog()
        dlgNewRepository.Title = "Keyword Driven Framework - New Object Repository"
        ' Browsing starts in the installation folder. RestoreDirectory puts the process's current
        ' directory back after the dialog closes.
        dlgNewRepository.InitialDirectory = SpiralLibrary.GlobalVariables.InstallationPath
        dlgNewRepository.Filter = "XML(*.xml)|*.xml"
        dlgNewRepository.FilterIndex = 2
        dlgNewRepository.RestoreDirectory = True

        If dlgNewRepository.ShowDialog() = DialogResult.OK Then
            ' Assigning FileName raises TextChanged, so SelectTestingTool validates the file and
            ' sets the tool immediately.
            txtObjectMap.Text = dlgNewRepository.FileName
        End If
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Try
            ' Both boxes must be non-blank after trimming. Otherwise the Else branch reports which
            ' one is missing.
            If Not String.IsNullOrEmpty(txtObjectMap.Text.Trim()) And Not String.IsNullOrEmpty(txtTestingTool.Text.Trim()) Then

                Dim strTestingTool As String = String.Empty
                Dim testingToolId As Integer
                ' Resolves the displayed full tool name to its numeric key. The loop never exits
                ' early, so with duplicate names the last match wins, and with no match
                ' testingToolId stays 0.
                For Each automationToolListItem As KeyValuePair(Of Integer, String) In SpiralLibrary.GlobalVariables.AutomationToolsFullName
                    If String.Equals(txtTestingTool.Text, automationToolListItem.Value) Then
                        testingToolId = automationToolListItem.Key
                    End If
                Next

                ' The key is then looked up in the short-name list. That short name is the value
                ' saved to the globals and the database.
                For Each automationToolListItem As KeyValuePair(Of Integer, String) In SpiralLibrary.GlobalVariables.AutomationTools
                    If automationToolListItem.Key = testingToolId Then
                        strTestingTool = automationToolListItem.Value
                    End If
                Next

                Dim isEncrypted As Boolean = False
                Dim solutionFile As New SpiralSolutionFile()
                Dim testCases As New List(Of String)
                Dim isTestCasesExist As Boolean = False

                If Not isEncrypted Then
                    Dim projectSettings As New NewProject()
                    projectSettings.CreateNewObjectRepository(txtObjectMap.Text, strTestingTool)
                    RefreshProject()
                    ' Close does not end this handler, so the globals, the database update and
                    ' CloseAllObjectMaps below still run.
                    Me.Close()
                End If

                SpiralLibrary.GlobalVariables.TestingTool = strTestingTool
                SpiralLibrary.GlobalVariables.TestingToolId = testingToolId

                Dim goDatabase As New SpiralDatabase()
                ' The tool name is wrapped in double quotes, with backslashes and quotes doubled.
                ' For example, a"b is written as "a""b".
                Dim strSQL As String = "UPDATE utaf.projects SET AutomationTool=""" & If(strTestingTool, String.Empty).Replace("\", "\\").Replace("""", """""") & """ Where ID=" & SpiralLibrary.GlobalVariables.ProjectID.ToString()
                goDatabase.ExecuteSQLQuery(strSQL)

                CloseAllObjectMaps()

            Else
                Dim isObjectSelected As Boolean = True
                Dim istestToolSelected = True
                If String.IsNullOrEmpty(txtObjectMap.Text.Trim()) Then
                    isObjectSelected = False
                End If
                If String.IsNullOrEmpty(txtTestingTool.Text.Trim()) Then
                    istestToolSelected = False
                End If
                If Not (isObjectSelected) And Not (istestToolSelected) Then
                    MessageBox.Show("Please select object map file and testing tool")
                ElseIf Not (isObjectSelected) Then
                    MessageBox.Show("Please select object map file")
                ElseIf Not (istestToolSelected) Then
                    MessageBox.Show("Please select testing tool")
                End If
            End If


        Catch ex As Exception
            ' Any exception is shown by its message and the dialog is closed.
            MessageBox.Show(ex.Message)
            Me.Close()
        End Try

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub NewObjectRepository_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub SelectTestingTool(sender As Object, e As EventArgs) Handles txtObjectMap.TextChanged
        ' This empty check also stops the handler from re-running its lookup when it clears the
        ' box itself below.
        If txtObjectMap.Text <> String.Empty Then
            Dim strTestingToolAbbr As String = String.Empty
            strTestingToolAbbr = GlobalFunctions.AutoSelectTestTool(txtObjectMap.Text)

            ' An empty result from AutoSelectTestTool means the file is not accepted as an object
            ' map, so both boxes are reset.
            If strTestingToolAbbr = String.Empty Then
                txtObjectMap.Text = String.Empty
                txtTestingTool.Text = String.Empty
                MessageBox.Show("Select a Valid Object Map.")
            Else
                txtTestingTool.Text = strTestingToolAbbr
            End If
        End If
    End Sub

End Class
