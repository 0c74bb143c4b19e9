''' <summary>
''' Grid editor for one script's steps. The ID column always shows row positions 1 to n, and the
''' hidden last column holds the comment flag.
''' </summary>
Public Class ucSuiteTable : Implements ISpiralGrids

    'Private Variables
    Private strFileName As String
    Private strFullFilePath As String
    Private isValueChanged As Boolean

    Private strAccessInfo As String
    Private strAccessUserName As String
    Private objUTAF As New SpiralLibrary.SpiralDatabase
    Private clsALMProperties As New ALMProperties

#Region "Properties"

    Public Property HasValueChanged() As Boolean Implements ISpiralGrids.HasValueChanged
        Get
            Return isValueChanged
        End Get
        Set(ByVal value As Boolean)
            isValueChanged = value
        End Set
    End Property
    Public Property FileName() As String
        Get
            Return strFileName
        End Get
        Set(ByVal value As String)
            strFileName = value
        End Set
    End Property

#End Region

#Region "Methods"

    Public Sub PopulateGridview(ByVal checkAccessInfo As Boolean)

        Dim strSQLCMD As String
        Dim dsSteps As DataSet
        Dim iTestScriptID As Integer = objUTAF.getTestScriptID(strFileName)
        grdALMProperties.SelectedObject = clsALMProperties

        'Get Testcript Main information
        Dim strSQLScriptInfo As String = "SELECT Description,ALMPath,TestStatus,TestType,TestSource FROM testscripts where (id=" & iTestScriptID.ToString() & " and ProjectID=" & SpiralLibrary.GlobalVariables.ProjectID.ToString() & ")"
        Dim dsScriptInfo As DataSet = objUTAF.Import(strSQLScriptInfo)
        ' Assumes a testscripts row exists for this ID and project. If none does, Rows(0) throws.
        Dim strDescription As String = dsScriptInfo.Tables(0).Rows(0).Item(0).ToString
        Dim strPath As String = dsScriptInfo.Tables(0).Rows(0).Item(1).ToString
        Dim strStatus As String = dsScriptInfo.Tables(0).Rows(0).Item(2).ToString
        Dim strType As String = dsScriptInfo.Tables(0).Rows(0).Item(3).ToString
        Dim strSource As String = dsScriptInfo.Tables(0).Rows(0).Item(4).ToString

        ' An empty description is replaced by placeholder text, and that text is saved back unless
        ' the user edits it.
        If strDescription.Equals("") Then
            strDescription = " Enter test script description here..."
        Else
            strDescription = dsScriptInfo.Tables(0).Rows(0).Item(0).ToString
        End If
        objDescTextBox.Text = strDescription
        clsALMProperties.Path = strPath
        clsALMProperties.TestSource = strSource
        clsALMProperties.TestStatus = strStatus
        clsALMProperties.TestType = strType


        strSQLCMD = "SELECT ID,ScriptID,ProjectID,ComponentGroupName,StepName,Aruguments,Descritpion,UserParameters,IsCommented FROM scriptsteps where (ScriptID=" & iTestScriptID.ToString() & " and ProjectID=" & SpiralLibrary.GlobalVariables.ProjectID.ToString() & ") Order by ID ASC"
        dsSteps = objUTAF.Import(strSQLCMD)

        'Start populating the actual rowa
        For i As Integer = 0 To dsSteps.Tables(0).Rows.Count - 1
            dgvSuiteTable.Rows.Add()

            ' The ID cell shows the row's position, not the database ID. Save writes the same
            ' 1-based position back as the step ID.
            dgvSuiteTable.Rows(i).Cells(0).Value = i + 1
            'Loop over the remaining fields
            For j As Integer = 3 To dsSteps.Tables(0).Columns.Count - 1
                If String.IsNullOrEmpty(dsSteps.Tables(0).Rows(i).Item(j).ToString) Then
                    dgvSuiteTable.Rows(i).Cells(j - 2).Value = ""
                Else
                    dgvSuiteTable.Rows(i).Cells(j - 2).Value = dsSteps.Tables(0).Rows(i).Item(j).ToString
                End If
            Next
            If dsSteps.Tables(0).Rows(i).Item("IsCommented") = "YES" Then
                CommentRow(i)
            End If
        Next

        ' Rows.Add, the cell writes and CommentRow all set HasValueChanged to True while loading,
        ' so the flag is reset only after the grid is filled.
        HasValueChanged = False

    End Sub
    Public Function ReOrganizeRowNumbers()
        For i = 0 To dgvSuiteTable.Rows.Count - 1
            dgvSuiteTable.Rows(i).Cells(0).Value = i + 1
        Next
    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' SQL literal. For example, O'Brien
    ''' becomes O''Brien. Nothing and DBNull become an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return value.ToString().Replace("'", "''")
    End Function

    Public Sub SaveTable()
        Try
            GlobalFunctions.DisplayMessage("Saving " & FileName, MessageType.None)
            Dim dt As Data.DataTable = New DataTable("Sheet1")
            dt.Columns.Add(New DataColumn("StepName"))
            dt.Columns.Add(New DataColumn("Aruguments"))
            dt.Columns.Add(New DataColumn("Descritpion"))
            dt.Columns.Add(New DataColumn("UserParameters"))
            dt.Columns.Add(New DataColumn("IsCommented"))
            Dim strSQLCMD As String
            Dim iTestScriptID As Integer = objUTAF.getTestScriptID(strFileName)

            ' The script row and its steps are written in one transaction, so a failed insert takes
            ' back the delete below.
            objUTAF.BeginTransaction()
            ' We need to update the scripts table to reflect the path of the script
            strSQLCMD = "Update testscripts Set Sync=1, Description='" & SqlText(objDescTextBox.Text) & "', ALMPath='" & SqlText(clsALMProperties.Path) & "', TestStatus='" & SqlText(clsALMProperties.TestStatus) & "', TestType='" & SqlText(clsALMProperties.TestType) & "', TestSource='" & SqlText(clsALMProperties.TestSource) & "' where id=" & iTestScriptID.ToString()
            objUTAF.ExecuteSQLQuery(strSQLCMD)

            ' Delete all current steps related to this test script
            strSQLCMD = "DELETE FROM scriptsteps where (ScriptID=" & iTestScriptID.ToString() & " And ProjectID=" & SpiralLibrary.GlobalVariables.ProjectID.ToString() & ")"
            objUTAF.ExecuteSQLQuery(strSQLCMD)

            ' Loop over rows in grid and add entries in dataset 
            For i As Integer = 0 To dgvSuiteTable.Rows.Count - 2
                Dim dr As DataRow = dt.NewRow
                ' Loop over cells except for the ID cell 
                For j As Integer = 0 To dgvSuiteTable.Columns.Count - 3
                    ' EditedFormattedValue also picks up text still being typed in a cell that has
                    ' not been committed yet.
                    If dgvSuiteTable.Rows(i).Cells(j + 1).EditedFormattedValue = Nothing Then
                        dr(j) = ""
                    Else
                        dr(j) = dgvSuiteTable.Rows(i).Cells(j + 1).EditedFormattedValue.ToString
                    End If
                Next

                ' From the dataset we can save the steps of this script into the database
                ' Insert all rows related to the scriptinformaiton into the database

                Dim rowNumber As Integer = i + 1

                strSQLCMD = "INSERT INTO scriptsteps VALUES(" & rowNumber.ToString() & "," & iTestScriptID.ToString() & "," & SpiralLibrary.GlobalVariables.ProjectID.ToString() & ",'" & SqlText(dr(0)) & "','" & SqlText(dr(1)) & "','" & SqlText(dr(2)) & "','" & SqlText(dr(3)) & "','" & SqlText(dr(4)) & "','" & SqlText(dgvSuiteTable.Rows(i).Cells(dgvSuiteTable.Columns.Count - 1).Value) & "')"
                objUTAF.ExecuteSQLQuery(strSQLCMD)

            Next
            objUTAF.CommitTransaction()

            HasValueChanged = False
            GlobalFunctions.DisplayMessage("Done", MessageType.None)
        Catch ex As Exception
            objUTAF.RollbackTransaction()
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
            ' The exception is rethrown after it is shown, so HasValueChanged stays True and the
            ' caller sees the failure.
            Throw ex
        End Try
    End Sub

#End Region

#Region "DatagridView Events"
    Private Sub cmbTestObject_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTestObject.SelectedIndexChanged
        ' The chosen text goes into whichever cell is current, which is the cell that opened the
        ' drop-down.
        dgvSuiteTable.CurrentCell.Value = cmbTestObject.Text
        cmbTestObject.Visible = False
    End Sub

    Private Sub dgvSuiteTable_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuiteTable.CellClick
        'CellClick will be triggered also when clicking colum headers, so we are always checking if a valid cell in a valid row is being clicked
        If e.RowIndex > -1 Then
            ' Only the group, component and test data columns get the drop-down overlay; clicking
            ' any other cell hides it.
            If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then
                cmbTestObject.Items.Clear()
                If e.ColumnIndex = 1 Then
                    Dim lstFolders As List(Of String) = objUTAF.getFoldersList("ScriptComponent")
                    For Each strFolderName As String In lstFolders
                        cmbTestObject.Items.Add(strFolderName.ToString)
                    Next
                    cmbTestObject.Items.Add("ExternalProjectComponent")
                ElseIf e.ColumnIndex = 2 Then
                    ' The component list depends on the group name already chosen in cell 1 of the
                    ' same row.
                    Dim intPathID As Integer = objUTAF.getPathID(dgvSuiteTable.CurrentRow.Cells(1).Value, "ScriptComponent")
                    Dim lstTestItems As List(Of String) = objUTAF.getTestItemsList(intPathID, "ScriptComponent")
                    For Each testItem As String In lstTestItems
                        cmbTestObject.Items.Add(testItem.ToString)
                    Next
                ElseIf e.ColumnIndex = 3 Then
                    'We need to load the list of test data files in this drop down menu
                    Dim lstTestSourceFiles As List(Of String) = objUTAF.getTestDataFilesList
                    ' The blank first entry lets the user clear a step's test data.
                    cmbTestObject.Items.Add("")
                    For Each strTestSourceFileName As String In lstTestSourceFiles
                        cmbTestObject.Items.Add(strTestSourceFileName.ToString)
                    Next
                End If

                ' This is a special case. In the event we are editing a cell in the component name column, 
                ' and the component group is set to "ExternalProjectComponent", then we do not want to populate a drop down
                ' list; we have a special window to select the component instead
                If (e.ColumnIndex = 2) And (dgvSuiteTable.CurrentRow.Cells(1).Value = "ExternalProjectComponent") Then
                    Dim externalComponentFrm As ExternalProjectComponentFrm = New ExternalProjectComponentFrm
                    externalComponentFrm.ShowDialog()
                    dgvSuiteTable.CurrentCell.Value = externalComponentFrm.sSelectedComponentName
                    externalComponentFrm.Dispose()
                Else
                    ' The rectangle is relative to the grid. The combo box shares Panel1 with the
                    ' grid, so adding the grid's offset places it over the cell.
                    Dim r As Rectangle = dgvSuiteTable.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
                    cmbTestObject.Left = r.Left + dgvSuiteTable.Left
                    cmbTestObject.Top = r.Top + dgvSuiteTable.Top
                    cmbTestObject.BringToFront()
                    cmbTestObject.Width = r.Width
                    cmbTestObject.Height = r.Height
                    cmbTestObject.Text = dgvSuiteTable.CurrentCell.Value
                    cmbTestObject.Visible = True
                    cmbTestObject.Focus()
                    cmbTestObject.Show()
                    cmbTestObject.DroppedDown = True
                End If

            Else
                cmbTestObject.Items.Clear()
                cmbTestObject.Visible = False
            End If
        End If

    End Sub

    Private Sub dgvSuiteTable_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSuiteTable.CellValueChanged
        HasValueChanged = True
    End Sub

#End Region

#Region "Edit Tools For Right Click Menu"
    Public Function GetSelectedRows() As DataGridViewSelectedRowCollection
        GetSelectedRows = dgvSuiteTable.SelectedRows
    End Function

    Public Sub InsertSelectedRows(rowCollection As DataGridViewSelectedRowCollection)
        Dim i As Integer = 0 ' used to offset the original row number since we are inserting multiple rows, 
        ' the original row number will be incremented by one each time we insert a row

        For Each selectedRow As DataGridViewRow In rowCollection
            ' We have to create a new row, otherwise, we can't insert a selected row, this is why we have to 
            ' manually copy the values into the new row before we insert it in the grid
            Dim newRow As New DataGridViewRow
            ' Clone copies the row's template and styles, which is why the values are copied cell
            ' by cell below.
            newRow = selectedRow.Clone ' This is just an object that is why we need to clone it not just assign it

            Dim cellIndex = 0
            For Each gridCell As DataGridViewCell In selectedRow.Cells
                newRow.Cells(cellIndex).Value = gridCell.Value ' has zero based indexing
                cellIndex = cellIndex + 1
            Next


            ' Inserts the row above the current selected row
            dgvSuiteTable.Rows.Insert(dgvSuiteTable.CurrentRow.Index - i, newRow)
            i = i + 1
        Next
        HasValueChanged = True
    End Sub

    Public Sub DeleteSelectedRows()
        ' When nothing is selected, the message is shown and the loop below does nothing.
        If dgvSuiteTable.SelectedRows.Count = 0 Then
            MessageBox.Show("No Rows are selected to delete.")
        End If
        For Each selectedRow As DataGridViewRow In dgvSuiteTable.SelectedRows
            'last row is still not commited to the database and cannot be deleted
            If selectedRow.Index = dgvSuiteTable.Rows.Count - 1 Then
                MessageBox.Show("Last row cannot be deleted as it is still uncommited.")
                Continue For
            End If
            dgvSuiteTable.Rows.Remove(selectedRow)
            HasValueChanged = True
        Next
        ReOrganizeRowNumbers()
    End Sub

    Public Sub CommentSelectedRows() Implements ISpiralGrids.CommentSelectedRows
        ' Marks every selected row as commented
        Dim lastRowNumber As Integer = 0
        For Each selectedRow As DataGridViewRow In dgvSuiteTable.SelectedRows
            CommentRow(selectedRow.Index)
            lastRowNumber = selectedRow.Index
        Next
    End Sub
    Public Sub UnCommentSelectedRows() Implements ISpiralGrids.UnCommentSelectedRows
        ' Removes the comment mark from every selected row
        For Each selectedRow As DataGridViewRow In dgvSuiteTable.SelectedRows
            UnCommentRow(selectedRow.Index)
        Next
    End Sub
    Private Sub CommentRow(rowNumber As Integer)
        ' The comment flag lives in the last column, so IsCommented must stay the final grid
        ' column.
        dgvSuiteTable.Rows(rowNumber).Cells(dgvSuiteTable.Columns.Count - 1).Value = "YES"
        For i As Integer = 1 To dgvSuiteTable.Columns.Count
            dgvSuiteTable.Rows(rowNumber).Cells(i - 1).Style.BackColor = Color.LightYellow
        Next
        HasValueChanged = True
    End Sub
    Private Sub UnCommentRow(rowNumber As Integer)
        dgvSuiteTable.Rows(rowNumber).Cells(dgvSuiteTable.Columns.Count - 1).Value = ""
        For i As Integer = 1 To dgvSuiteTable.Columns.Count
            dgvSuiteTable.Rows(rowNumber).Cells(i - 1).Style.BackColor = SystemColors.ControlLight
        Next
        HasValueChanged = True
    End Sub

    Public Sub InsertNewRow(strPosition As String) Implements ISpiralGrids.InsertNewRow
        ' Inserts a new row above or below the currently selected row
        If strPosition = "Above" Then
            ' Inserts one blank row. The call raises RowsAdded, so the row numbers are rebuilt as
            ' well.
            dgvSuiteTable.Rows.Insert(dgvSuiteTable.CurrentRow.Index, 1)
        ElseIf strPosition = "Below" Then
            ' Requires a current row; CurrentRow is dereferenced without a check.
            If dgvSuiteTable.CurrentRow.Index = dgvSuiteTable.Rows.Count - 1 Then
                MessageBox.Show("Row cannot be inserted below uncommited row.")
            Else
                dgvSuiteTable.Rows.Insert(dgvSuiteTable.CurrentRow.Index + 1, 1)
            End If
        End If
        ReOrganizeRowNumbers()
    End Sub

    Public Function IsLastRow() As Boolean Implements ISpiralGrids.IsLastRow
        ' Returns true or false depending if the current row in focus is the last 
        ' record in the grid
        If Not dgvSuiteTable.CurrentRow Is Nothing Then
            If dgvSuiteTable.CurrentRow.Index = dgvSuiteTable.Rows.Count - 1 Then
                Return True
            Else
                Return False
            End If
        Else
            ' Nothing converts to False in a Boolean function, so having no current row reads as
            ' "not last".
            Return Nothing
        End If

    End Function
#End Region

    Private Sub ucSuiteTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        dgvSuiteTable.Columns(0).Width = 150
        dgvSuiteTable.Columns(1).Width = 250
        ' Columns 2 and 3 split the tab width left after 310 pixels. For example, a tab 1010
        ' pixels wide gives (1010-10-300)/2 = 350 each.
        dgvSuiteTable.Columns(2).Width = (SpiralParent.tabMain.Width - 10 - 300) / 2
        dgvSuiteTable.Columns(3).Width = (SpiralParent.tabMain.Width - 10 - 300) / 2
    End Sub

    Private Sub dgvSuiteTable_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvSuiteTable.CurrentCellDirtyStateChanged
        'Fires when the user clicks on the combo box
        HasValueChanged = True
    End Sub

    Private Sub dgvSuiteTable_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvSuiteTable.RowsAdded
        ' Every insert, including each row added while loading, renumbers the whole ID column.
        ReOrganizeRowNumbers()
    End Sub
End Class
