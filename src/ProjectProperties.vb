Imports SpiralLibrary

''' <summary>
''' Project > Project Properties: the open project's automation tool and its ALM project name and
''' test plan path, read from and saved to the projects row.
''' </summary>
Public Class ProjectProperties
    ''' <summary>
    ''' This form's own database object. It uses the connection details that ConnectDB keeps for
    ''' every instance, so no connect call is needed here.
    ''' </summary>
    Private objUTAF As New SpiralDatabase

    Private Sub ProjectProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The choices are the tool names in the dictionary's order. The keys are not used here.
        For Each kvp As KeyValuePair(Of Integer, String) In GlobalVariables.AutomationTools
            cmbAutomationTool.Items.Add(kvp.Value)
        Next
        ' The open project's row is chosen by GlobalVariables.ProjectID, which is passed as @p0.
        Dim dsProject As DataSet = objUTAF.Import("SELECT AutomationTool, ALMProjectName, ALMTestPlanPath FROM projects WHERE ID=@p0", GlobalVariables.ProjectID)
        ' When the project has no row, the three fields stay blank, and Save then updates no row.
        If dsProject.Tables(0).Rows.Count > 0 Then
            ' Columns are read by position in the SELECT's order. A NULL column becomes "" through
            ' ToString.
            cmbAutomationTool.Text = dsProject.Tables(0).Rows(0)(0).ToString
            txtALMProjectName.Text = dsProject.Tables(0).Rows(0)(1).ToString
            txtALMTestPlanPath.Text = dsProject.Tables(0).Rows(0)(2).ToString
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' The database is written first. If the UPDATE throws, control jumps to Catch, so the
            ' globals keep their old values and the form stays open for another try.
            objUTAF.ExecuteSQLQuery("UPDATE projects SET AutomationTool=@p0, ALMProjectName=@p1, ALMTestPlanPath=@p2 WHERE ID=@p3", cmbAutomationTool.Text, txtALMProjectName.Text, txtALMTestPlanPath.Text, GlobalVariables.ProjectID)
            ' The shared globals are brought in line with the saved row, so other forms, such as
            ' ALMUpload, see the new values without reading them again.
            GlobalVariables.TestingTool = cmbAutomationTool.Text
            GlobalVariables.ALMProjectName = txtALMProjectName.Text
            GlobalVariables.ALMTestPlanPath = txtALMTestPlanPath.Text
            GlobalFunctions.DisplayMessage("Project properties saved", MessageType.None)
            Me.Close()
        Catch ex As Exception
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
