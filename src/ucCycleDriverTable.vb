''' <summary>
''' Edits the stored steps of one batch script in a grid. PopulateGridview loads the
''' batchscriptsteps rows for the script named by FileName and the current project, and SaveTable
''' writes the grid back by deleting those rows and inserting them again. One combo box is moved
''' over a clicked cell in the first two columns to offer script names or True/False, and the chosen
''' text is written back into that cell. Rows can be copied in, deleted, inserted above or below,
''' and marked as commented, which puts YES in the last column and tints the row. Edits set
''' HasValueChanged, and a load or a successful save clears it; the grid's last row is treated as
''' the uncommitted new row, so it is not saved or deleted and no row can be inserted below it.
''' </summary>
Public Class ucCycleDriverTable
    Implements ISpiralGrids

    Private strFileName As String 'File Name
    Private strFullFilePath As String 'FullFilePath
    ''' <summary>
    ''' Backing flag for HasValueChanged. Edit events and row operations set it, and
    ''' PopulateGridview and SaveTable clear it once the grid matches the database.
    ''' </summary>
    Private isValueChanged As Boolean 'Saved value 

    Private strAccessInfo As String 'Access information if the application being run in simulated mode
    Private strAccessUserName As String 'User name

    ''' <summary>
    ''' Database helper used here for the script ID lookup, queries, statements, transactions and
    ''' the script name list.
    ''' </summary>
    Private objUTAF As New SpiralLibrary.SpiralDatabase

#Region "Properties from ISpiralGrids Interface"
    Public Property HasValueChanged As Boolean Implements ISpiralGrids.HasValueChanged
        Get
            Return isValueChanged
        End Get
        Set(value As Boolean)
            isValueChanged = value
        End Set
    End Property
    Public Property FileName As String
        Get
            Return strFileName
        End Get
        Set(value As String)
            strFileName = value
        End Set
    End Property
#End Region

#Region "Methods from ISpiralGrids"
    Public Sub PopulateGridview(checkAccessInfo As Boolean)
        Dim ds As DataSet
        Dim strSQL As String
        Dim intScriptID As Integer = objUTAF.getBatchScriptID(strFileName)

        strSQL = "SELECT * FROM batchscriptsteps where (ScriptID=" & intScriptID.ToString & " and ProjectID=" & SpiralLibrary.GlobalVariables.ProjectID.ToString & ")"

        ds = objUTAF.Import(strSQL)

        ' Stored columns 0 and 1 hold the script and project IDs, as SaveTable's INSERT writes
        ' them. Stored column j therefore goes to grid cell j-2, e.g. stored column 2 fills grid
        ' column 0.
        For i = 0 To ds.Tables(0).Rows.Count - 1 Step +1
            dgvCycleDriverTable.Rows.Add()  'add empty row
            For j = 2 To ds.Tables(0).Columns.Count - 1 Step +1 'Fill data

                If (String.IsNullOrEmpty(ds.Tables(0).Rows(i).Item(j).ToString)) Then
                    dgvCycleDriverTable.Rows(i).Cells(j - 2).Value = ""
                Else
                    dgvCycleDriverTable.Rows(i).Cells(j - 2).Value = ds.Tables(0).Rows(i).Item(j).ToString()
                End If
            Next
            'Below statement displays if the given row is commented or not
            If ds.Tables(0).Rows(i).Item("IsCommented").ToString = "YES" Then
                CommentRow(i)
            End If
        Next

        ' CommentRow and the cell writes above raise the change events, which set the flag. It is
        ' cleared here so that a fresh load does not count as an unsaved edit.
        HasValueChanged = False

    End Sub

    Public Sub SaveTable()
        Try
            DisplayMessage("Saving " & FileName, MessageType.None)

            Dim dt As New DataTable("Sheet1")


            ' Column order must match the grid's order, because dr(j) is filled by grid column
            ' index and the INSERT reads dr(0) to dr(3) positionally. The last one, IsCommented,
            ' is the same column that CommentRow writes to.
            dt.Columns.Add(New DataColumn("CycleDriverName"))
            dt.Columns.Add(New DataColumn("RunStatus"))
            dt.Columns.Add(New DataColumn("Description"))
            dt.Columns.Add(New DataColumn("IsCommented"))

            Dim strSQL As String
            Dim intScriptID As Integer = objUTAF.getBatchScriptID(strFileName)
            Dim dr As DataRow

            ' All stored steps for this script are deleted before any insert, in one transaction:
            ' if an insert throws part-way, the catch takes the delete back and shows the message.
            objUTAF.BeginTransaction()
            strSQL = "DELETE FROM batchscriptsteps where (ScriptID=" & intScriptID.ToString & " and ProjectID=" & SpiralLibrary.GlobalVariables.ProjectID.ToString & ")"
            objUTAF.ExecuteSQLQuery(strSQL)

            ' Stops at Count - 2 to skip the grid's last row, the uncommitted new row. With 4
            ' rows, only indexes 0 to 2 are saved.
            For i = 0 To dgvCycleDriverTable.Rows.Count - 2 'First Creating datatable
                dr = dt.NewRow()
                For j = 0 To dgvCycleDriverTable.Columns.Count - 1
                    ' EditedFormattedValue also picks up a value still being typed in the current
                    ' cell. Empty cells are stored as "" rather than left null.
                    If dgvCycleDriverTable.Rows(i).Cells(j).EditedFormattedValue = Nothing Then
                        dr(j) = ""
                    Else
                        dr(j) = dgvCycleDriverTable.Rows(i).Cells(j).EditedFormattedValue.ToString
                    End If

                Next
                ' Single quotes in each value are doubled so that text like O'Neil stays inside
                ' its SQL string literal.
                strSQL = "INSERT INTO batchscriptsteps VALUES(" & intScriptID.ToString & "," & SpiralLibrary.GlobalVariables.ProjectID.ToString & ",'" & dr(0).ToString().Replace("'", "''") & "','" & dr(1).ToString().Replace("'", "''") & "','" & dr(2).ToString().Replace("'", "''") & "','" & dr(3).ToString().Replace("'", "''") & "')"
                objUTAF.ExecuteSQLQuery(strSQL)


            Next
            objUTAF.CommitTransaction()
            HasValueChanged = False
            DisplayMessage("Done", MessageType.None)
        Catch ex As Exception
            objUTAF.RollbackTransaction()
            DisplayMessage(ex.Message, MessageType.ErrorMessage)

        End Try
    End Sub
#End Region


#Region "Others (Methods, Functions, Properties)"
    Private Sub cmbTestObject_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTestObject.SelectedIndexChanged
        ' Puts the picked item into the cell the combo was placed over, then hides the combo until
        ' the next click.
        dgvCycleDriverTable.CurrentCell.Value = cmbTestObject.Text
        cmbTestObject.Visible = False
    End Sub

    Private Sub dgvCycleDriverTable_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCycleDriverTable.CellClick

        ' A row index of -1 means a column header was clicked, so nothing is shown.
        If e.RowIndex > -1 Then 'Check whether header is clicked
            If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Then 'User is editing either Name column or Run Status column

                cmbTestObject.Items.Clear()

                If e.ColumnIndex = 0 Then
                    Dim lstName As List(Of String) = objUTAF.getTestScriptList()

                    For Each strName As String In lstName
                        cmbTestObject.Items.Add(strName)
                    Next
                ElseIf e.ColumnIndex = 1 Then
                    cmbTestObject.Items.Add("True")
                    cmbTestObject.Items.Add("False")
                End If

                Dim rect As Rectangle

                rect = dgvCycleDriverTable.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)

                ' The cell rectangle is relative to the grid, so the grid's own offset is added to
                ' place the combo over the cell within the grid's container.
                cmbTestObject.Left = rect.Left + dgvCycleDriverTable.Left
                cmbTestObject.Top = rect.Top + dgvCycleDriverTable.Top
                cmbTestObject.BringToFront()
                cmbTestObject.Width = rect.Width
                cmbTestObject.Height = rect.Height
                cmbTestObject.Visible = True
                ' Starts from the cell's current value, then opens the list so one click picks a
                ' new one.
                cmbTestObject.Text = dgvCycleDriverTable.CurrentCell.Value
                cmbTestObject.Focus()
                cmbTestObject.Show()
                cmbTestObject.DroppedDown = True


            Else
                ' Clicking any other column hides the combo so it does not stay over a cell it no
                ' longer edits.
                cmbTestObject.Items.Clear()
                cmbTestObject.Visible = False
            End If
        End If
    End Sub

    Private Sub dgvCycleDriverTable_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCycleDriverTable.CellValueChanged
        HasValueChanged = True
    End Sub

    Public Function GetSelectedRows() As DataGridViewSelectedRowCollection
        Return dgvCycleDriverTable.SelectedRows
    End Function

    Public Sub InsertSelectedRows(ByVal rowCollection As DataGridViewSelectedRowCollection)
        Dim lastcut As Integer = 0
        For Each rowtocopy As DataGridViewRow In rowCollection
            Dim newrow As New DataGridViewRow
            ' Clone copies the row's structure but not its cell values, so the loop below copies
            ' each value across.
            newrow = rowtocopy.Clone()
            Dim i As Integer = 0
            For Each cell As DataGridViewCell In rowtocopy.Cells
                newrow.Cells(i).Value = cell.Value
                i = i + 1
            Next

            ' Each copy goes just above the current row. With the current row at index 5, the
            ' first copy goes to 5 and pushes the current row to 6. The second then goes to 6 - 1
            ' = 5, and so on for each copy.
            dgvCycleDriverTable.Rows.Insert(dgvCycleDriverTable.CurrentRow.Index - lastcut, newrow) 'minus lastcut because everytime a newrow insert, row index of last will add 1 as well. Hence minus lastcut.
            lastcut = lastcut + 1
        Next
        HasValueChanged = True
    End Sub

    Public Sub DeleteSelectedRows()

        ' The loop below simply does nothing when there is no selection; this message only tells
        ' the user why.
        If dgvCycleDriverTable.SelectedRows.Count() = 0 Then
            Call MessageBox.Show("No Rows are selected to delete.")
        End If

        For Each rowtodelete As DataGridViewRow In dgvCycleDriverTable.SelectedRows
            ' The final row is the grid's new-row placeholder, which cannot be removed, so it is
            ' skipped with a message.
            If rowtodelete.Index = dgvCycleDriverTable.Rows.Count - 1 Then
                Call MessageBox.Show("Last row cannot be deleted as it is still uncommited.")
            Else
                dgvCycleDriverTable.Rows.Remove(rowtodelete)
                HasValueChanged = True
            End If

        Next

    End Sub
    Public Sub CommentSelectedRows() Implements ISpiralGrids.CommentSelectedRows
        Dim lastcut As Integer = 0
        For Each rowtocomment As DataGridViewRow In dgvCycleDriverTable.SelectedRows
            ' CommentRow also sets HasValueChanged, so commenting counts as an edit to be saved.
            CommentRow(rowtocomment.Index)
            lastcut = rowtocomment.Index
        Next

    End Sub
    Public Sub UnCommentSelectedRows() Implements ISpiralGrids.UnCommentSelectedRows

        For Each rowtouncomment As DataGridViewRow In dgvCycleDriverTable.SelectedRows
            UnCommentRow(rowtouncomment.Index)
        Next


    End Sub
    Private Sub CommentRow(rowNumber As Integer)

        ' The last grid column is the IsCommented column. PopulateGridview calls CommentRow when
        ' it reads YES from it, and SaveTable stores it as the fourth value.
        dgvCycleDriverTable.Rows(rowNumber).Cells(dgvCycleDriverTable.Columns.Count - 1).Value = "YES"

        For i = 1 To dgvCycleDriverTable.Columns.Count Step +1
            dgvCycleDriverTable.Rows(rowNumber).Cells(i - 1).Style.BackColor = Color.LightYellow
        Next
        HasValueChanged = True
    End Sub
    Private Sub UnCommentRow(rowNumber As Integer)

        ' Clearing the marker to "" means the saved row no longer reads YES, so it loads
        ' uncommented next time.
        dgvCycleDriverTable.Rows(rowNumber).Cells(dgvCycleDriverTable.Columns.Count - 1).Value = ""

        For i = 1 To dgvCycleDriverTable.Columns.Count Step +1
            dgvCycleDriverTable.Rows(rowNumber).Cells(i - 1).Style.BackColor = SystemColors.ControlLight
        Next
        HasValueChanged = True
    End Sub


    Public Sub InsertNewRow(ByVal strPosition As String) Implements ISpiralGrids.InsertNewRow
        If strPosition = "Above" Then
            ' Inserts one empty row at the current index, which moves the current row down by one.
            dgvCycleDriverTable.Rows.Insert(dgvCycleDriverTable.CurrentRow.Index, 1)

        ElseIf strPosition = "Below" Then
            ' Below the last row would be below the uncommitted new row, so this case is refused.
            ' Position strings other than Above or Below do nothing.
            If dgvCycleDriverTable.CurrentRow.Index = dgvCycleDriverTable.Rows.Count - 1 Then
                Call MessageBox.Show("Row cannot be inserted below uncommited row.")
            Else
                dgvCycleDriverTable.Rows.Insert(dgvCycleDriverTable.CurrentRow.Index + 1, 1)
            End If

        End If
    End Sub


    Public Function IsLastRow() As Boolean Implements ISpiralGrids.IsLastRow
        ' When there is no current row, neither branch assigns, so the function returns its
        ' default, False.
        If dgvCycleDriverTable.CurrentRow IsNot Nothing Then
            If dgvCycleDriverTable.CurrentRow.Index = dgvCycleDriverTable.Rows.Count - 1 Then
                IsLastRow = True
            Else
                IsLastRow = False
            End If
        Else
        End If
    End Function

    Private Sub dgvCycleDriverTable_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvCycleDriverTable.CurrentCellDirtyStateChanged
        ' Raised as soon as the current cell is edited, before the value is committed, so the flag
        ' is set even if the user saves without leaving the cell.
        HasValueChanged = True
    End Sub

#End Region

End Class
