' Loads and saves one sheet's object-map rows between this grid and the objectsinfo table through
' a SpiralDatabase instance. PopulateGridview reads the rows and SaveTable writes them back, both
' keyed by GlobalVariables.ProjectID and by the page ID looked up from the sheet name with tool ID
' 3. Editing events and the row helpers set HasValueChanged, and loading or saving clears it. The
' row helpers treat the grid's last row as the uncommitted new-entry row.
Imports SpiralLibrary

Public Class ucObjectMap
    Implements ISpiralGrids

    Dim strSheetName As String
    Dim strObjectMapType As String
    Dim strFullFilePath As String

    Dim isValueChanged As Boolean
    ''' <summary>
    ''' One database object serves loading, lookups and saving, so the transaction SaveTable begins,
    ''' commits or rolls back is the one on this object.
    ''' </summary>
    Private objUTAF As New SpiralDatabase

    Public Property HasValueChanged As Boolean Implements ISpiralGrids.HasValueChanged
        Get
            Return isValueChanged
        End Get
        Set(value As Boolean)
            isValueChanged = value
        End Set
    End Property
    Public Property SheetName As String
        Get
            Return strSheetName
        End Get
        Set(value As String)
            strSheetName = value
        End Set
    End Property
    Public Property ObjectMapType As String
        Get
            Return strObjectMapType
        End Get
        Set(value As String)
            strObjectMapType = value
        End Set
    End Property

    Public Sub PopulateGridview()
        Dim ds As DataSet
        Dim iToolID = 3
        ' Only the part after the first backslash is kept, so "Folder\Login" becomes "Login". The
        ' field itself is overwritten, so SheetName and SaveTable see the shortened name
        ' afterwards.
        If (strSheetName.Contains("\")) Then
            strSheetName = Split(strSheetName, "\")(1)
        End If
        Dim intPageId As Integer = objUTAF.getObjectPageID(strSheetName, iToolID)
        Dim strQuery As String = "SELECT * FROM objectsinfo where (PageID=" & intPageId.ToString & " and ProjectID=" & GlobalVariables.ProjectID.ToString & ") order by SrNo Asc"
        ds = objUTAF.Import(strQuery)

        Try
            ' Rows(i) is the row just added only if the grid held no data rows before the call;
            ' unlike PopulateGridviewObjectInfo, this method does not clear the grid first. Result
            ' columns 0 to 2 are skipped, so column j lands in cell j - 3, and DBNull values
            ' become "".
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                dgvObjectMapTable.Rows.Add()
                For j As Integer = 3 To ds.Tables(0).Columns.Count - 1
                    If (String.IsNullOrEmpty(ds.Tables(0).Rows(i)(j).ToString)) Then
                        dgvObjectMapTable.Rows(i).Cells(j - 3).Value = ""
                    Else
                        dgvObjectMapTable.Rows(i).Cells(j - 3).Value = ds.Tables(0).Rows(i)(j).ToString
                    End If
                Next
                ' For these rows, the base64 text in result column 5 is decoded and shown as an
                ' image in cell 4, replacing the text copied there.
                If (ds.Tables(0).Rows(i)(3).ToString.StartsWith("WinImage::")) Then
                    Dim bImage() As Byte
                    bImage = Convert.FromBase64String(ds.Tables(0).Rows(i)(5))
                    Dim memStream As New System.IO.MemoryStream(bImage)
                    dgvObjectMapTable.Rows(i).Cells(4).Value = Image.FromStream(memStream)
                End If
            Next
        Catch ex As Exception
            ' A failure stops the loop, so rows added before it stay in the grid, and the flag
            ' below is still cleared.
            DisplayMessage("Exception while loading object map:" & ex.Message, MessageType.ErrorMessage)
        End Try

        HasValueChanged = False
    End Sub

    Public Sub SaveTable()
        Try
            DisplayMessage("Saving " & SheetName, MessageType.None)
            Dim strQuery
            Dim iToolID = 3
            Dim intPageId As Integer = objUTAF.getObjectPageID(SheetName, iToolID)
            Dim intPageType As Integer = objUTAF.getObjectPageType(strSheetName, iToolID)

            ' When the page type is 0, every row of the page is deleted and then written again, in
            ' one transaction; the stored rows of other page types are left as they are.
            Dim dtObjectMap As New DataTable
            dtObjectMap.TableName = SheetName
            dtObjectMap.Columns.Add(New DataColumn("SrNo"))
            dtObjectMap.Columns.Add(New DataColumn("ObjectName"))
            dtObjectMap.Columns.Add(New DataColumn("ObjectProperty"))
            dtObjectMap.Columns.Add(New DataColumn("ObjectPropertyValue"))
            dtObjectMap.Columns.Add(New DataColumn("ObjectPropertyXML"))

            If (intPageType = 0) Then
                objUTAF.BeginTransaction()
                strQuery = "DELETE FROM objectsinfo where (PageID=" & intPageId.ToString & " and ProjectID=" & GlobalVariables.ProjectID.ToString & ")"
                objUTAF.ExecuteSQLQuery(strQuery)
                ' The loop stops one row short so the new-entry row is not saved. SrNo is
                ' renumbered from grid order, so the third grid row is stored as 3 whatever it was
                ' loaded with.
                For intRowCount As Integer = 0 To dgvObjectMapTable.Rows.Count - 2
                    Dim objDR As DataRow = dtObjectMap.NewRow
                    objDR(0) = (intRowCount + 1).ToString
                    ' The last grid column is skipped, and grid column c fills table column c + 1.
                    ' With four slots after SrNo, the grid is expected to have five columns.
                    For intColumnCount As Integer = 0 To dgvObjectMapTable.Columns.Count - 2
                        ' Empty cells are stored as empty strings rather than null.
                        If (dgvObjectMapTable.Rows(intRowCount).Cells(intColumnCount).EditedFormattedValue = Nothing) Then
                            objDR(intColumnCount + 1) = ""
                        Else
                            objDR(intColumnCount + 1) = dgvObjectMapTable.Rows(intRowCount).Cells(intColumnCount).EditedFormattedValue.ToString
                        End If
                    Next
                    dtObjectMap.Rows.Add(objDR)
                    ' The values go in as SrNo, page ID, project ID, then table columns 1 to 4.
                    ' Single quotes are doubled so each text value stays inside its SQL literal,
                    ' and the numbers are concatenated as they are.
                    strQuery = "INSERT INTO objectsinfo VALUES(" + objDR(0) + "," + intPageId.ToString + "," + GlobalVariables.ProjectID.ToString() + ",'" + Replace(objDR(1), "'", "''") + "','" + Replace(objDR(2), "'", "''") + "','" + Replace(objDR(3), "'", "''") + "','" + Replace(objDR(4), "'", "''") + "')"
                    objUTAF.ExecuteSQLQuery(strQuery)
                Next
                objUTAF.CommitTransaction()
            End If
            HasValueChanged = False
            DisplayMessage("Done", MessageType.None)
        Catch ex As Exception
            ' The rollback runs for any exception in the block, including ones raised before a
            ' transaction was begun or when the page type is not 0.
            objUTAF.RollbackTransaction()
            DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub
    Private Sub dgvObjectMap_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvObjectMapTable.CellValueChanged
        HasValueChanged = True
    End Sub

    Public Function GetSelectedRows() As System.Windows.Forms.DataGridViewSelectedRowCollection
        Return dgvObjectMapTable.SelectedRows
    End Function
    Public Sub InsertSelectedRows(rowCollection As System.Windows.Forms.DataGridViewSelectedRowCollection)
        Dim q As Integer = 0
        For Each objRow As DataGridViewRow In rowCollection
            ' Clone copies the row's layout but not its cell values, so the loop below copies each
            ' value by position.
            Dim tempRow As DataGridViewRow = objRow.Clone
            Dim p As Integer = 0
            For Each objCell As DataGridViewCell In objRow.Cells
                tempRow.Cells(p).Value = objCell.Value
                p = p + 1
            Next
            ' q counts the rows already inserted and is subtracted from the current row index for
            ' each further insert.
            dgvObjectMapTable.Rows.Insert(dgvObjectMapTable.CurrentRow.Index - q, tempRow)
            q = q + 1
        Next
        HasValueChanged = True
    End Sub
    Public Sub DeleteSelectedRows()
        ' After the message the loop below still runs, but it has no rows to visit.
        If (dgvObjectMapTable.SelectedRows.Count = 0) Then
            MessageBox.Show("No Rows are selected To delete.")
        End If
        For Each objRow As DataGridViewRow In dgvObjectMapTable.SelectedRows
            ' Each selected row is checked on its own, so other selected rows are still removed
            ' when the new-entry row is among them.
            If (objRow.Index = dgvObjectMapTable.Rows.Count - 1) Then
                MessageBox.Show("Last row cannot be deleted As it Is still uncommited.")
            Else
                dgvObjectMapTable.Rows.Remove(objRow)
                HasValueChanged = True
            End If

        Next
    End Sub
    Public Sub InsertNewRow(strPosition As String) Implements ISpiralGrids.InsertNewRow
        If (strPosition = "Above") Then
            ' Inserts one empty row at the current index, pushing the current row down. Position
            ' strings other than "Above" and "Below" do nothing.
            dgvObjectMapTable.Rows.Insert(dgvObjectMapTable.CurrentRow.Index, 1)
        ElseIf (strPosition = "Below") Then
            If (dgvObjectMapTable.CurrentRow.Index = dgvObjectMapTable.Rows.Count - 1) Then
                MessageBox.Show("Row cannot be inserted below uncommited row.")
            Else
                dgvObjectMapTable.Rows.Insert(dgvObjectMapTable.CurrentRow.Index + 1, 1)
            End If
        End If
    End Sub
    Public Sub CommentSelectedRows() Implements ISpiralGrids.CommentSelectedRows

    End Sub
    Public Sub UnCommentSelectedRows() Implements ISpiralGrids.UnCommentSelectedRows

    End Sub
    Public Function IsLastRow() As Boolean Implements ISpiralGrids.IsLastRow
        ' True when the caret is on the new-entry row at the end of the grid.
        If (dgvObjectMapTable.CurrentRow.Index = dgvObjectMapTable.Rows.Count - 1) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This event fires as soon as an edit begins, so the flag is set before the cell's value is
    ''' committed.
    ''' </summary>
    Private Sub dgvObjectMap_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvObjectMapTable.CurrentCellDirtyStateChanged
        HasValueChanged = True
    End Sub

    Public Function AddObjectRow(ByVal sObjectName As String, ByVal sObjectProp As String, ByVal sObjectPropValues As String)
        dgvObjectMapTable.Rows.Add()
        ' The row just added sits at RowCount - 2 because the new-entry row stays last. Only the
        ' first three cells are filled, and the function returns nothing.
        dgvObjectMapTable.Rows(dgvObjectMapTable.RowCount - 2).Cells(0).Value = sObjectName
        dgvObjectMapTable.Rows(dgvObjectMapTable.RowCount - 2).Cells(1).Value = sObjectProp
        dgvObjectMapTable.Rows(dgvObjectMapTable.RowCount - 2).Cells(2).Value = sObjectPropValues

    End Function

    Public Sub PopulateGridviewObjectInfo(ByVal objResult As DataSet)
        Try
            ' Clear the data table
            Dim i As Integer
            dgvObjectMapTable.Rows.Clear()

            ' Unlike PopulateGridview, source columns 0 and 1 are skipped here, so column j lands
            ' in cell j - 2, and there is no image handling.
            For i = 0 To objResult.Tables(0).Rows.Count - 1
                dgvObjectMapTable.Rows.Add()
                For j As Integer = 2 To objResult.Tables(0).Columns.Count - 1
                    If (String.IsNullOrEmpty(objResult.Tables(0).Rows(i)(j).ToString)) Then
                        dgvObjectMapTable.Rows(i).Cells(j - 2).Value = ""
                    Else
                        dgvObjectMapTable.Rows(i).Cells(j - 2).Value = objResult.Tables(0).Rows(i)(j).ToString
                    End If
                Next
            Next
        Catch ex As Exception
            DisplayMessage("Exception occured while populating objects grid:" & ex.Message, MessageType.ErrorMessage)
        End Try

        HasValueChanged = False
    End Sub

End Class
