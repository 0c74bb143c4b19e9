' Shows the environments as a tree and lets the user edit each environment's property rows in a
' grid. RefreshEnvironment loads the names from the database under one "Environments" root.
' Selecting a child loads its rows through PopulateGridview. Before the selection moves, and when
' the form closes, SaveTable offers to write the grid back. HasValueChanged links these steps:
' entering any cell sets it, a fresh load clears it, and SaveTable checks it.
Imports System.ComponentModel
Imports System.Data
Imports SpiralLibrary

Public Class EnvironmentDetails
    ''' <summary>
    ''' This is set just by entering a cell, not only by a real edit, so the save prompt can appear
    ''' when nothing was changed.
    ''' </summary>
    Dim HasValueChanged = False
    Dim sCurrentEnv = ""
    Dim objUTAFDB = New SpiralDatabase()
    Dim sPreviousNode = ""
    ''' <summary>
    ''' Holds the last selected node so that its highlight can be cleared on the next selection.
    ''' </summary>
    Dim nodeCurrent As Windows.Forms.TreeNode
    Private Sub EnvironmentDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshEnvironment()
    End Sub

    Private Sub tvwEnvironment_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvwEnvironment.AfterSelect

        sCurrentEnv = tvwEnvironment.SelectedNode.Text
        ' BeforeSelect has already saved the previous environment, so overwriting the grid here
        ' loses no edits.
        PopulateGridview(tvwEnvironment.SelectedNode.Text)
        ' Cleared after loading so that the rows just loaded do not count as edits.
        HasValueChanged = False
        Me.tvwEnvironment.SelectedNode = e.Node
        ' The Try covers the root, whose Parent is Nothing, and the first selection, when
        ' nodeCurrent is still Nothing; either case skips the highlight step.
        Try
            If tvwEnvironment.SelectedNode.Parent.Text = "Environments" Then
                nodeCurrent.BackColor = Drawing.Color.White
                tvwEnvironment.SelectedNode.BackColor = Color.AliceBlue
            End If
        Catch ex As Exception

        End Try
        nodeCurrent = e.Node
    End Sub

    ''' <summary>
    ''' Saving here, while SelectedNode is still the old node, writes the edits to the environment
    ''' they were made in.
    ''' </summary>
    Private Sub tvwEnvironment_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles tvwEnvironment.BeforeSelect
        SaveTable()
    End Sub


    Sub PopulateGridview(ByVal sEnvironmentName As String)
        Dim SpiralDB As SpiralDatabase = New SpiralDatabase()
        Dim sQry As String
        Dim intEnvID As Integer
        intEnvID = SpiralDB.getEnvironmentID(sEnvironmentName)
        sQry = "SELECT * FROM environmentdetails where ENVID=" + intEnvID.ToString
        Dim dsTableData As DataSet = SpiralDB.Import(sQry)

        dgvEnvTable.Rows.Clear()

        For count = 0 To dsTableData.Tables(0).Rows.Count - 1
            dgvEnvTable.Rows.Add()
            ' The first two result columns are skipped, and the rest shift left by two: result
            ' column 2 fills grid cell 0 and column 3 fills cell 1.
            For secondcounter = 2 To dsTableData.Tables(0).Columns.Count - 1

                ' A database null turns into an empty string through ToString, so it shows as a
                ' blank cell.
                If String.IsNullOrEmpty(dsTableData.Tables(0).Rows(count)(secondcounter).ToString()) Then
                    dgvEnvTable.Rows(count).Cells(secondcounter - 2).Value = ""
                Else
                    dgvEnvTable.Rows(count).Cells(secondcounter - 2).Value = dsTableData.Tables(0).Rows(count)(secondcounter).ToString()
                End If
            Next
        Next
    End Sub


    Private Sub dgvEnvTable_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEnvTable.CellEnter
        HasValueChanged = True
    End Sub

    Sub SaveTable()

        Dim utafdt As New DataTable("Sheet1")
        utafdt.Columns.Add(New DataColumn("PropName"))
        utafdt.Columns.Add(New DataColumn("PropValue"))

        Try
            ' For the root, Parent is Nothing, so this throws and control jumps to the Catch.
            If tvwEnvironment.SelectedNode.Parent.Text = "Environments" Then

                Dim selNodeName = tvwEnvironment.SelectedNode.Text
                Dim selNode = tvwEnvironment.SelectedNode

                If HasValueChanged.Equals(True) Then
                    If MessageBox.Show("Confirm update?", "Do  you want to save chnages?", MessageBoxButtons.YesNo).Equals(Windows.Forms.DialogResult.Yes) Then
                        Dim intEnvID = objUTAFDB.getEnvironmentID(selNodeName)

                        ' The delete and the inserts run in one transaction; a failure takes them
                        ' back and is shown.
                        objUTAFDB.BeginTransaction()
                        Dim sQuery As String = "DELETE FROM environmentdetails where ENVID=" + intEnvID.ToString
                        objUTAFDB.ExecuteSQLQuery(sQuery)

                        ' Stopping at Count - 2 leaves out the last grid row, the empty new-row
                        ' slot. For example, 3 data rows plus that slot give Count 4, so the loop
                        ' runs over 0 to 2.
                        For countValues As Integer = 0 To dgvEnvTable.Rows.Count - 2
                            Dim row As DataRow = utafdt.NewRow()

                            For i = 0 To dgvEnvTable.Columns.Count - 1
                                ' EditedFormattedValue includes text still being typed in the
                                ' current cell, so an edit that is not yet committed is saved as
                                ' well.
                                If dgvEnvTable.Rows(countValues).Cells(i).EditedFormattedValue = Nothing Then
                                    row(i) = ""
                                Else
                                    row(i) = dgvEnvTable.Rows(countValues).Cells(i).EditedFormattedValue.ToString
                                End If
                            Next

                            ' A row with a blank PropName is dropped, so clearing the name removes
                            ' that property when the rows are rewritten.
                            If Not String.IsNullOrEmpty(row(0).ToString) Then

                                    ' Single quotes are doubled so that they stay literal, e.g.
                                    ' it's becomes 'it''s'.
                                    sQuery = "INSERT INTO environmentdetails (ENVID,PropName,PropValue) VALUES(" + intEnvID.ToString + ",'" + row(0).ToString.Replace("'", "''") + "','" + row(1).ToString.Replace("'", "''") + "')"
                                    objUTAFDB.ExecuteSQLQuery(sQuery)


                            End If


                        Next
                        objUTAFDB.CommitTransaction()


                    End If
                End If
            End If
        Catch ex As Exception
            ' The error message is shown only when RollbackTransaction returns True.
            If objUTAFDB.RollbackTransaction() Then MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub tvwEnvironment_MouseClick(sender As Object, e As MouseEventArgs) Handles tvwEnvironment.MouseClick
        Try
            ' This uses the current selection, not the node under the pointer. Level 0 is the
            ' root, which offers Add; any child offers Delete.
            If e.Button = Windows.Forms.MouseButtons.Right And tvwEnvironment.SelectedNode IsNot Nothing Then
                If tvwEnvironment.SelectedNode.Level = 0 Then
                    cmdItemAddEnvironment.Visible = True
                    cmsDeleteEnvironment.Visible = False
                    cmsEnvironment.Show(MousePosition)
                Else
                    cmsDeleteEnvironment.Visible = True
                    cmdItemAddEnvironment.Visible = False
                    cmsEnvironment.Show(MousePosition)
                End If
                cmsEnvironment.Show(MousePosition)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdItemAddEnvironment_Click(sender As Object, e As EventArgs) Handles cmdItemAddEnvironment.Click
        Dim NewEnvironmentName As String
        NewEnvironmentName = InputBox("Environment Name", "Environment Name", "", -1, -1)
        ' InputBox returns an empty string when the user cancels, so Cancel also reaches the
        ' message below.
        If Not (NewEnvironmentName.Trim = "") Then
            Dim strQuery As String = "INSERT INTO environment (EnvironmentName,ProjectID) VALUES ('" + NewEnvironmentName.Replace("'", "''") + "'," + ProjectID.ToString + ")"
            objUTAFDB.ExecuteSQLQuery(strQuery)
            RefreshEnvironment()
        Else
            MessageBox.Show("You must enter a Environment Name to continue.")
        End If
    End Sub

    ''' <summary>
    ''' Clearing the tree removes every node, including the one nodeCurrent refers to.
    ''' </summary>
    Function RefreshEnvironment()

        tvwEnvironment.Nodes.Clear()
        Dim nodeEnvironments As System.Windows.Forms.TreeNode = tvwEnvironment.Nodes.Add("Environments", "Environments")
        Dim lstEnvironments As List(Of String) = objUTAFDB.getFoldersList("Environment")
        Dim nodeEnvironment As Windows.Forms.TreeNode
        nodeEnvironments.Nodes.Clear()
        For Each sEnvironment In lstEnvironments
            nodeEnvironment = nodeEnvironments.Nodes.Add(sEnvironment, sEnvironment)
        Next
        tvwEnvironment.ExpandAll()

    End Function

    Private Sub dgvEnvTable_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEnvTable.CellContentClick

    End Sub

    Private Sub dgvEnvTable_MouseClick(sender As Object, e As MouseEventArgs) Handles dgvEnvTable.MouseClick

        Try
            ' SelectedRows is a collection and is never Nothing, so every right-click opens the
            ' menu.
            If e.Button = Windows.Forms.MouseButtons.Right And dgvEnvTable.SelectedRows IsNot Nothing Then
                cmsEnvironmentDgv.Show(MousePosition)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmsDeleteRows_Click(sender As Object, e As EventArgs) Handles cmsDeleteRows.Click

        For Each row As DataGridViewRow In dgvEnvTable.SelectedRows
            ' Removal happens only in the grid. It reaches the database when SaveTable runs with
            ' HasValueChanged set.
            If Not row.IsNewRow Then dgvEnvTable.Rows.Remove(row)
        Next
    End Sub

    Private Sub EnvironmentDetails_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' e.Cancel is never set, so the form closes whether or not the save succeeds.
        SaveTable()
    End Sub
End Class
