' Backs a grid editor for one named test-data table. PopulateGridview loads its column names and
' cell values from the SpiralDatabase tables testdatacolumns and testdatavalues, and SaveTable
' writes the whole grid back to them. RenumberTestdataGrid writes a row number into column 0
' whenever rows are added or removed. Column 1 takes a test case name, picked from a drop-down
' list laid over the cell. Further columns come from stored names, an imported spreadsheet or
' object pages dragged in from a tree. Cell edits and row changes set HasValueChanged, loading and
' saving clear it, and FileName must be set before either runs.
Imports System.Xml.Serialization
Imports SpiralLibrary
Imports System.Data
Imports System.Data.OleDb


#Region "Namespaces"

#End Region

Public Class ucTestData
    Implements ISpiralGrids
#Region "Class Level Variable"
    ''' <summary>
    ''' Name of the table being edited; getTestDataFileID turns it into the TableID used in every
    ''' query.
    ''' </summary>
    Private strFileName As String
    Private strFullFilePath As String
    Private isValueChanged As Boolean
    Private strAccessInfo As String
    Private strAccessUserName As String
    ''' <summary>
    ''' Shared database object used for the test script list and object page lookups; loading and
    ''' saving create their own SpiralDatabase instead.
    ''' </summary>
    Private objUTAF As New SpiralDatabase

#End Region

#Region "Properties"
    ''' <summary>
    ''' Tracks whether the grid data has been changed since it was last loaded or saved
    ''' </summary>
    Public Property HasValueChanged() As Boolean Implements ISpiralGrids.HasValueChanged
        Get
            Return Me.isValueChanged
        End Get
        Set(ByVal value As Boolean)
            Me.isValueChanged = value
        End Set
    End Property

    ''' <summary>
    ''' property to maintain the filename variable over different iterations
    ''' </summary>
    Public Property FileName() As String
        Get
            Return Me.strFileName
        End Get
        Set(ByVal value As String)
            Me.strFileName = value
        End Set
    End Property
#End Region

    Public Sub PopulateGridview(ByVal checkAccessInfo As Boolean)
        Dim iTestDataFileID As Integer
        Dim strSQLQuery As String
        Dim dsTestData As DataSet
        Dim nRows As Integer
        Dim objDB As New SpiralDatabase
        ' Fills the grid from storage: the fixed and named columns first, then one grid row per
        ' stored row, each filled from a flat, ordered run of stored values.
        iTestDataFileID = objDB.getTestDataFileID(Me.strFileName)

        Dim columnList As List(Of String) = objDB.getTestDataColumnList(iTestDataFileID)
        ' VB sizes arrays by upper bound, so this holds Count + 1 slots and the last is "".
        ' AddColumnsToTestData skips empty entries. With an empty list, slot 0 is that "", so the
        ' fixed SrNo and TestCaseName columns are still added.
        Dim columnArray(columnList.Count) As String
        columnArray(columnList.Count) = ""
        Dim nCols, i As Integer
        For i = 0 To columnList.Count - 1
            columnArray(i) = columnList(i)
        Next
        AddColumnsToTestData(columnArray)


        ' Ordering by RowID and then ColID puts each row's values next to each other in column
        ' order, which the flat read below depends on.
        strSQLQuery = "SELECT * FROM testdatavalues where (TableID=" & iTestDataFileID.ToString() & " and ProjectID=" & GlobalVariables.ProjectID.ToString() & ") order by RowID,ColID Asc"
        dsTestData = objDB.Import(strSQLQuery)
        ' The row count comes from a separate query, and the loop reads nRows * (columnList.Count
        ' + 1) records from dsTestData.
        nRows = objDB.getTestDataNoOfRows(iTestDataFileID)

        ' nCols is a running index into the flat result, not a column count: row j, cell x reads
        ' record j * (columnList.Count + 1) + (x - 1). With two named columns, row 1 cell 1 reads
        ' record 3.
        nCols = 0
        Dim j As Integer
        Dim x As Integer
        For j = 0 To nRows - 1
            ' Adding a row raises RowsAdded, which renumbers column 0, so cell 0 is never filled
            ' here.
            Me.dgvTestData.Rows.Add()
            ' Cells 1 to columnList.Count + 1 cover TestCaseName and each named column. Item(4) is
            ' the stored cell text.
            For x = 1 To columnList.Count + 1
                If String.IsNullOrEmpty(dsTestData.Tables(0).Rows(nCols).Item(4).ToString) Then
                    Me.dgvTestData.Rows(j).Cells(x).Value = ""
                Else
                    Me.dgvTestData.Rows(j).Cells(x).Value = dsTestData.Tables(0).Rows(nCols).Item(4).ToString
                End If
                nCols = nCols + 1
            Next
        Next
        Me.dgvTestData.AllowUserToResizeColumns = True
        Me.dgvTestData.Enabled = True
        ' Filling cells and renumbering raise CellValueChanged, which sets the flag, so it is
        ' cleared only after loading is done.
        Me.HasValueChanged = False
    End Sub

    ''' <summary>
    ''' Rewrites the whole table: it deletes every stored column and value for this table and
    ''' project, then inserts them again from the grid, in one transaction. If a step throws, the
    ''' deletes are taken back, the error is shown and HasValueChanged stays set.
    ''' </summary>
    Public Sub SaveTable()
        Dim objDB As New SpiralDatabase
        Try
            DisplayMessage("Saving " & FileName, MessageType.None)
            Dim ds As New DataSet
            Dim dt As New DataTable("Sheet1")
            Dim c As Integer
            Dim sqlQuery As String
            ' Both DELETEs and all INSERTs go through objDB inside one transaction, so the table
            ' is either fully replaced or left as it was.
            Dim fileID = objDB.getTestDataFileID(strFileName)
            objDB.BeginTransaction()
            sqlQuery = "DELETE FROM testdatavalues where (TableID=" & fileID.ToString() & " and ProjectID=" & GlobalVariables.ProjectID.ToString() & ")"
            objDB.ExecuteSQLQuery(sqlQuery)

            sqlQuery = "DELETE FROM testdatacolumns where (TableID=" & fileID.ToString() & " and ProjectID=" & GlobalVariables.ProjectID.ToString() & ")"
            objDB.ExecuteSQLQuery(sqlQuery)
            c = 0
            Dim i, j As Integer
            For i = 0 To dgvTestData.Columns.Count - 1
                dt.Columns.Add(New DataColumn(dgvTestData.Columns(i).Name))
                ' Columns 0 (SrNo) and 1 (TestCaseName) are not stored as names. Grid column i is
                ' stored with ColID i - 1, so the first named column gets 1.
                If i > 1 Then
                    sqlQuery = "INSERT INTO testdatacolumns VALUES(" & (i - 1).ToString & ", '" & dgvTestData.Columns(i).Name.Replace("'", "''") & "'," & fileID.ToString() & "," & GlobalVariables.ProjectID.ToString() & ")"
                    objDB.ExecuteSQLQuery(sqlQuery)
                End If
            Next
            ' Stops at Count - 2 so the grid's trailing new-row placeholder is not saved.
            For i = 0 To dgvTestData.Rows.Count - 2
                Dim dr As DataRow = dt.NewRow
                c = 0
                ' c starts at 1 for TestCaseName and then tracks j, so each value's ColID equals
                ' its grid column index and its RowID is i + 1. That matches the RowID, ColID
                ' order PopulateGridview reads back.
                For j = 1 To dgvTestData.Columns.Count - 1
                    c = c + 1
                    ' Empty cells are stored as "", and single quotes are doubled so the text fits
                    ' inside the quoted SQL literal.
                    If dgvTestData.Rows(i).Cells(j).EditedFormattedValue = Nothing Then
                        dr(j) = ""
                    Else
                        dr(j) = dgvTestData.Rows(i).Cells(j).EditedFormattedValue.ToString().Replace("'", "''")
                    End If
                    sqlQuery = "INSERT INTO testdatavalues VALUES(" & (i + 1).ToString & "," & c.ToString & "," & fileID.ToString() & "," & GlobalVariables.ProjectID.ToString() & ",'" & dr(j) & "')"
                    objDB.ExecuteSQLQuery(sqlQuery)

                Next
                dt.Rows.Add(dr)
            Next
            objDB.CommitTransaction()
            ds.Tables.Add(dt)
            Me.HasValueChanged = False
            DisplayMessage("Done", MessageType.None)
        Catch ex As Exception
            objDB.RollbackTransaction()
            DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub

    Private Sub cmbTestObject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTestObject.SelectedIndexChanged
        ' Copies the chosen script name into the cell the combo box was laid over, then hides the
        ' box.
        Me.dgvTestData.CurrentCell.Value = Me.cmbTestObject.Text
        Me.cmbTestObject.Visible = False
    End Sub
    Private Sub dgvTestData_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTestData.CellClick
        If e.RowIndex > -1 Then
            ' Only column 1 (TestCaseName) gets the drop-down. Clicking any other data cell clears
            ' and hides it.
            If e.ColumnIndex = 1 Then
                Me.cmbTestObject.Items.Clear()
                Dim lstTestScripts As List(Of String) = objUTAF.getTestScriptList
                For Each name As String In lstTestScripts
                    Me.cmbTestObject.Items.Add(name.ToString)
                Next
                ' The cell rectangle is in grid coordinates; adding the grid's Left and Top moves
                ' the combo box into the grid's parent coordinates so it sits over the cell.
                Dim r As System.Drawing.Rectangle = Me.dgvTestData.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)

                Me.cmbTestObject.Left = r.Left + Me.dgvTestData.Left
                Me.cmbTestObject.Top = r.Top + Me.dgvTestData.Top
                Me.cmbTestObject.BringToFront()
                Me.cmbTestObject.Width = r.Width
                Me.cmbTestObject.Height = r.Height
                Me.cmbTestObject.Text = Me.dgvTestData.CurrentCell.Value
                Me.cmbTestObject.Visible = True
                Me.cmbTestObject.Focus()
                Me.cmbTestObject.Show()
                Me.cmbTestObject.DroppedDown = True
            Else
                Me.cmbTestObject.Items.Clear()
                Me.cmbTestObject.Visible = False
            End If
        End If
    End Sub

    Private Sub dgvTestData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTestData.CellValueChanged
        Me.HasValueChanged = True
    End Sub

    ''' <summary>
    ''' Paired with InsertSelectedRows to copy rows within the grid.
    ''' </summary>
    Public Function GetSelectedRows() As DataGridViewSelectedRowCollection
        Return Me.dgvTestData.SelectedRows
    End Function

    Public Sub InsertSelectedRows(ByVal rowCollection As DataGridViewSelectedRowCollection)
        Dim rowNumber As Integer = 0
        For Each row As DataGridViewRow In rowCollection
            Dim newDataGridviewRow As New DataGridViewRow
            ' Values are then copied cell by cell by position into the clone, so it carries the
            ' source row's content.
            newDataGridviewRow = CType(row.Clone(), DataGridViewRow)
            Dim cellIndex As Integer = 0
            For Each cell As DataGridViewCell In row.Cells
                newDataGridviewRow.Cells(cellIndex).Value = cell.Value
                cellIndex += 1
            Next
            ' Each insert pushes the current row down one place. Subtracting rowNumber keeps the
            ' insertion point at the current row's starting index.
            Me.dgvTestData.Rows.Insert(Me.dgvTestData.CurrentRow.Index - rowNumber, newDataGridviewRow)
            rowNumber += 1
        Next

        Me.HasValueChanged = True
    End Sub

    Public Sub DeleteSelectedRows()
        Dim Selected_Rows As DataGridViewSelectedRowCollection
        Selected_Rows = Me.dgvTestData.SelectedRows
        If Selected_Rows.Count = 0 Then
            MessageBox.Show("No Rows are selected to delete.")
        End If
        For Each row As DataGridViewRow In Selected_Rows
            ' The last index is the grid's new-row placeholder, so it is reported rather than
            ' removed. Each removal raises RowsRemoved, which renumbers the rows.
            If (row.Index = Me.dgvTestData.Rows.Count - 1) Then
                MessageBox.Show("Last row cannot be deleted as it is still uncommited.")
            Else
                Me.dgvTestData.Rows.Remove(row)
                Me.HasValueChanged = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends a spreadsheet's rows. Sheet column 0 fills grid column 1 (TestCaseName), and sheet
    ''' column k fills grid column k + 1.
    ''' </summary>
    Public Sub ImportTestData(ByVal fileName As String)
        Dim excelObj As New SpiralExcel
        Dim dsTestData As New DataSet
        dsTestData = excelObj.Import(fileName)
        Dim i, j As Integer
        Dim columnNames() As String
        Dim newRowArr() As String
        Dim colCount As Integer = dsTestData.Tables(0).Columns.Count - 1
        ReDim Preserve columnNames(colCount)
        For j = 0 To dsTestData.Tables(0).Columns.Count - 1
            columnNames(j) = dsTestData.Tables(0).Columns(j).Caption
        Next
        ' Headers are added from index 1 on, because sheet column 0 maps onto the TestCaseName
        ' column already in the grid.
        Me.AddColumnsToTestDataFromImport(columnNames)
        ReDim Preserve newRowArr(colCount + 2)
        For i = 0 To dsTestData.Tables(0).Rows.Count - 1
            ' Slot 0 is left empty because RowsAdded overwrites the row number anyway.
            newRowArr(0) = ""
            For j = 0 To dsTestData.Tables(0).Columns.Count - 1
                newRowArr(j + 1) = dsTestData.Tables(0).Rows(i).Item(j).ToString
            Next
            Me.dgvTestData.Rows.Add(newRowArr)
        Next
    End Sub

    Public Sub AddColumnsToTestDataFromImport(ByVal strColumnNames() As String)
        ' Splits a 710-pixel width among the names plus one. CInt rounds half to even: with 3
        ' names, 710 / 4 = 177.5 becomes 178, and the last column (i = 2) gets 710 - 3 * 178 =
        ' 176.
        Dim colCount As Integer = CInt(710 / (strColumnNames.Length + 1))
        For i = 1 To strColumnNames.Length - 1
            If strColumnNames(i) Is Nothing Then
                Continue For
            End If
            Dim testDataColumn As New DataGridViewTextBoxColumn
            testDataColumn.Name = strColumnNames(i)
            testDataColumn.HeaderText = strColumnNames(i)           'TestDataColumnName
            If i = strColumnNames.Length - 1 Then
                testDataColumn.Width = 710 - ((i + 1) * colCount)
            Else
                testDataColumn.Width = colCount
            End If
            testDataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.dgvTestData.Columns.Add(testDataColumn)
            testDataColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next
    End Sub


    ''' <summary>
    ''' Adds SrNo and TestCaseName first unless the first name is already "SrNo" (any case). If the
    ''' first entry is Nothing, neither is added. Then each non-empty name becomes a column.
    ''' </summary>
    Public Sub AddColumnsToTestData(ByVal strColumnNames() As String)
        ' Same width split as the import path. With two stored names plus the trailing "", 710 / 4
        ' rounds to 178, and TestCaseName and each named column get 178.
        Dim colCount As Integer = CInt(710 / (strColumnNames.Length + 1))
        If strColumnNames(0) IsNot Nothing Then
            If Not strColumnNames(0).Equals("SrNo", StringComparison.CurrentCultureIgnoreCase) Then
                Dim testDataColumn As New DataGridViewTextBoxColumn
                testDataColumn.Name = "SrNo"
                testDataColumn.HeaderText = "Sr.No"
                testDataColumn.Width = 35
                testDataColumn.ReadOnly = True
                testDataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvTestData.Columns.Add(testDataColumn)
                Dim testDataColumn2 As New DataGridViewTextBoxColumn
                testDataColumn2.Name = "TestCaseName"
                testDataColumn2.HeaderText = "TestCaseName"
                testDataColumn2.Width = colCount
                testDataColumn2.SortMode = DataGridViewColumnSortMode.NotSortable
                Me.dgvTestData.Columns.Add(testDataColumn2)
            End If
        End If
        For i = 0 To strColumnNames.Length - 1
            If strColumnNames(i) = "" Or strColumnNames(i) Is Nothing Then
                Continue For
            End If
            Dim testDataColumn As New DataGridViewTextBoxColumn
            testDataColumn.Name = strColumnNames(i)
            testDataColumn.HeaderText = strColumnNames(i)           'TestDataColumnName
            If i = strColumnNames.Length - 1 Then
                testDataColumn.Width = 710 - ((i + 1) * colCount)
            Else
                testDataColumn.Width = colCount
            End If
            testDataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Me.dgvTestData.Columns.Add(testDataColumn)
            testDataColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next
    End Sub

    Public Sub InsertNewRow(ByVal strPosition As String) Implements ISpiralGrids.InsertNewRow
        ' "Above" inserts one blank row at the current index. "Below" refuses when the current row
        ' is the new-row placeholder. Any other string does nothing.
        If strPosition = "Above" Then
            Me.dgvTestData.Rows.Insert(Me.dgvTestData.CurrentRow.Index, 1)
        ElseIf (strPosition = "Below") Then
            If (Me.dgvTestData.CurrentRow.Index = Me.dgvTestData.Rows.Count - 1) Then
                MessageBox.Show("Row cannot be inserted below uncommited row.")
            Else
                Me.dgvTestData.Rows.Insert(Me.dgvTestData.CurrentRow.Index + 1, 1)
            End If
        End If
    End Sub

    Public Sub CommentSelectedRows() Implements ISpiralGrids.CommentSelectedRows

    End Sub

    Public Sub UnCommentSelectedRows() Implements ISpiralGrids.UnCommentSelectedRows

    End Sub

    Public Function IsLastRow() As Boolean Implements ISpiralGrids.IsLastRow
        ' True only when the current row is the trailing new-row placeholder.
        If Not Me.dgvTestData.CurrentRow Is Nothing Then
            If Me.dgvTestData.CurrentRow.Index = Me.dgvTestData.Rows.Count - 1 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Function GetAllExistingColumnNames() As String
        Dim strColumnNames As String = ""
        Dim k As Integer = 0
        For k = 0 To Me.dgvTestData.Columns.Count - 1
            ' Each name is followed by ";", so the result ends with a separator; a grid with no
            ' columns gives "".
            strColumnNames = strColumnNames & Me.dgvTestData.Columns(k).Name & ";"
        Next
        Return strColumnNames
    End Function

    Public Sub RemoveColumnsFromTestData(ByVal strColumnNames() As String)
        ' Matching is case-sensitive and removes only the first matching column. Exit For is
        ' needed because RemoveAt shifts the indexes the inner loop would go on using.
        For i As Integer = 0 To strColumnNames.Length - 1
            For j As Integer = 0 To Me.dgvTestData.Columns.Count - 1
                If strColumnNames(i) = Me.dgvTestData.Columns(j).Name Then
                    Me.dgvTestData.Columns.RemoveAt(j)
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Sub dgvTestData_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvTestData.RowsAdded
        RenumberTestdataGrid()
    End Sub

    Private Sub dgvTestData_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvTestData.RowsRemoved
        RenumberTestdataGrid()
    End Sub

    ''' <summary>
    ''' Runs on every add and remove and rewrites column 0 from 1 to Rows.Count, the placeholder row
    ''' included. Each write raises CellValueChanged.
    ''' </summary>
    Private Sub RenumberTestdataGrid()
        Dim rowNo As Integer
        Dim rowCount As Integer
        rowCount = Me.dgvTestData.Rows.Count
        For rowNo = 1 To rowCount
            Me.dgvTestData.Rows.Item(rowNo - 1).Cells(0).Value = rowNo.ToString
        Next
    End Sub

    ''' <summary>
    ''' The tree offers its nodes for Move; taking that effect lets them be dropped on the grid.
    ''' </summary>
    Private Sub dgvTestData_DragEnter(sender As Object, e As DragEventArgs) Handles dgvTestData.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Columns are added when a node is dropped. Only tree nodes two levels below "Object Map" add
    ''' anything.
    ''' </summary>
    Private Sub dgvTestData_DragDrop(sender As Object, e As DragEventArgs) Handles dgvTestData.DragDrop
        Dim draggedNode As TreeNode = e.Data.GetData(GetType(TreeNode))
        e.Effect = DragDropEffects.Copy
        ' Only a node whose grandparent is "Object Map" is used, and its own text is taken as a
        ' page name.
        If draggedNode IsNot Nothing AndAlso draggedNode.Parent IsNot Nothing AndAlso draggedNode.Parent.Parent IsNot Nothing AndAlso draggedNode.Parent.Parent.Text.Equals("Object Map") Then
            Dim pageName = draggedNode.Text
            Dim iToolID As Integer = 3

            ' The page's object rows are read in SrNo order, so new columns are added in that
            ' order.
            Dim pageId As Integer = objUTAF.getObjectPageID(pageName, iToolID)
            Dim strSQLQuery = "SELECT * FROM objectsinfo where (PageID=" & pageId.ToString() & " and ProjectID=" & GlobalVariables.ProjectID.ToString() & ") order by SrNo Asc"
            Dim dsObjectRepository = objUTAF.Import(strSQLQuery)
            Try
                For i = 0 To dsObjectRepository.Tables(0).Rows.Count - 1
                    ' The column name is the third ':'-separated part of field 3; a row without it
                    ' adds no column.
                    If dsObjectRepository.Tables(0).Rows(i).Item(3).ToString.Split(":").Length < 3 Then Continue For
                    Dim objectTestDataColumn As New DataGridViewTextBoxColumn()
                    objectTestDataColumn.Name = dsObjectRepository.Tables(0).Rows(i).Item(3).ToString.Split(":")(2)
                    objectTestDataColumn.HeaderText = dsObjectRepository.Tables(0).Rows(i).Item(3).ToString.Split(":")(2)
                    objectTestDataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                    objectTestDataColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    Dim columnAlreadyExists As Boolean = False


                    ' The name check ignores case, so a dropped page never adds a second column
                    ' whose name differs only by case.
                    For Each column In Me.dgvTestData.Columns
                        If (column.Name.ToString().ToUpper.Equals(objectTestDataColumn.Name.ToUpper)) Then
                            columnAlreadyExists = True
                        End If
                    Next
                    If (Not columnAlreadyExists) Then
                        Me.dgvTestData.Columns.Add(objectTestDataColumn)
                    End If

                Next

            Catch
            End Try
        End If
    End Sub

    Public Function getCurrentColumnName()

        ' Needs a current cell, and returns the Name of its column rather than its header text.
        Return Me.dgvTestData.Columns(Me.dgvTestData.CurrentCell.ColumnIndex).Name
    End Function
End Class
