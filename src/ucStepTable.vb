' Edits the steps of one test-script component in a grid and stores them in the componentsteps
' table. PopulateGridview loads the rows of the component found from FileName, and SaveTable
' rewrites them in one transaction. Between those two calls the cell events keep HasValueChanged
' set. One floating combo box serves as the editor for the page, object and operation cells: each
' click fills it from database lookups, and a selection writes it back. Comment and breakpoint
' states are stored as a marker in grid cell 7 and shown as row colors; steps can also be added by
' dropping an object-map page or importing from Excel, and exported to an Excel workbook.
Imports System.ComponentModel
Imports SpiralLibrary
Imports System.Windows.Forms
Imports Microsoft.Office.Interop

Public Class ucStepTable : Implements ISpiralGrids
    Private strFileName As String
    Private strFullFilePath As String
    Private isValueChanged As Boolean
    Private strAccessInfo As String
    Private strAccessUserName As String

    Private utilFuncDS As DataSet
    ''' <summary>
    ''' Database helper shared by every lookup, query and the save transaction in this control.
    ''' </summary>
    Dim objUTAF As New SpiralLibrary.SpiralDatabase()
    Private tlp As ToolTip

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "ISpiralGrids Implementation"

    ''' <summary>
    ''' Set True by cell edits, row inserts, deletes and marker changes; cleared only at the end of
    ''' PopulateGridview and after a committed save.
    ''' </summary>
    Public Property HasValueChanged As Boolean Implements ISpiralGrids.HasValueChanged
        Get
            Return isValueChanged
        End Get
        Set(value As Boolean)
            isValueChanged = value
        End Set
    End Property

    ''' <summary>
    ''' Expected in the form "folder\component": PopulateGridview and SaveTable split it on "\" and
    ''' read segments 0 and 1, so a value without a backslash raises IndexOutOfRangeException there.
    ''' </summary>
    Public Property FileName As String
        Get
            Return strFileName
        End Get
        Set(ByVal value As String)

            strFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the stored steps into the grid. Database column j goes to grid cell j - 2, so column 3
    ''' (BrowserPage) lands in cell 1 and IsCommented lands in cell 7, the same mapping SaveTable
    ''' reverses. Cell 0 gets the 1-based position, not the stored SrNo.
    ''' </summary>
    Public Sub PopulateGridview(ByVal checkAccessInfo As Boolean)
        Dim iComponentID As Integer
        Dim strFolderName As String
        Dim stepsQuery As String
        Dim readScriptStepsDS As DataSet
        Dim iPathID As Integer

        ' For "Login\OpenApp" the folder is "Login" and the component name is "OpenApp"; the
        ' component ID is looked up under that folder's path ID.
        strFolderName = strFileName.Split("\")(0)
        iPathID = objUTAF.getTestScriptComponentPathID(strFolderName)
        iComponentID = objUTAF.getTestScriptComponentID(strFileName.Split("\")(1), iPathID)
        stepsQuery = "SELECT * FROM componentsteps where (TestScriptComponentID=" + iComponentID.ToString() + " and ProjectID=" + GlobalVariables.ProjectID.ToString + ") order by SrNo Asc"
        readScriptStepsDS = objUTAF.Import(stepsQuery)

        ' With no stored steps the grid is left untouched; only the changed flag is cleared below.
        If readScriptStepsDS.Tables(0).Rows.Count = 0 Then
        Else
            ' Row i is addressed right after Rows.Add, which assumes the grid held no committed
            ' rows before the call.
            For i = 0 To readScriptStepsDS.Tables(0).Rows.Count - 1
                dgvStepTable.Rows.Add()
                dgvStepTable.Rows(i).Cells(0).Value = i + 1

                For j = 3 To readScriptStepsDS.Tables(0).Columns.Count - 1

                    ' Null and empty database values both become "", so later ToString calls on
                    ' these cells find a string.
                    If String.IsNullOrEmpty(readScriptStepsDS.Tables(0).Rows(i)(j).ToString()) Then
                        dgvStepTable.Rows(i).Cells(j - 2).Value = ""

                    Else
                        dgvStepTable.Rows(i).Cells(j - 2).Value = readScriptStepsDS.Tables(0).Rows(i)(j).ToString()

                    End If

                    ' The marker in IsCommented decides the row color: "YES" styles the row as
                    ' commented and "PAUSE" styles it as a breakpoint. Both helpers also set the
                    ' changed flag, which is cleared at the end.
                    If readScriptStepsDS.Tables(0).Rows(i)("IsCommented").ToString = "YES" Then
                        CommentRow(i)
                    End If

                    If readScriptStepsDS.Tables(0).Rows(i)("IsCommented").ToString = "PAUSE" Then
                        InsertBreakpointRow(i)
                    End If

                Next
            Next
            dgvStepTable.AllowUserToResizeColumns = True
            dgvStepTable.Enabled = True

        End If
        ' Cleared last so that the value and style changes made while loading do not count as user
        ' edits.
        HasValueChanged = False
    End Sub

    ''' <summary>
    ''' Replaces every stored step of this component: all rows are deleted first and then
    ''' re-inserted from the grid, numbered by their current position, in one transaction. A row
    ''' with no value at all is not stored.
    ''' </summary>
    Public Sub SaveTable(ByVal strTableName As String)

        Try
            GlobalFunctions.DisplayMessage("Saving " + FileName, MessageType.None)

            ' Scratch table whose column order matches the column order the INSERT below relies
            ' on; index 0 to 2 hold the key values and 3 to 9 the grid cells 1 to 7.
            Dim dt As New DataTable("Sheet1")

            dt.Columns.Add(New DataColumn("SrNo"))
            dt.Columns.Add(New DataColumn("TestScriptComponentID"))
            dt.Columns.Add(New DataColumn("ProjectID"))
            dt.Columns.Add(New DataColumn("BrowserPage"))
            dt.Columns.Add(New DataColumn("ObjectName"))
            dt.Columns.Add(New DataColumn("Action"))
            dt.Columns.Add(New DataColumn("TestData"))
            dt.Columns.Add(New DataColumn("ReUsableOutputData"))
            dt.Columns.Add(New DataColumn("Steps"))
            dt.Columns.Add(New DataColumn("IsCommented"))


            ' The folder comes from the second "\" segment of strTableName, while the component
            ' name comes from FileName.
            Dim folder As Object = strTableName.Split("\")(1)
            Dim scriptFileName As String = strFileName.Split("\")(1)
            Dim iPathID As Integer = objUTAF.getTestScriptComponentPathID(folder)
            Dim iComponentID As Integer = objUTAF.getTestScriptComponentID(scriptFileName, iPathID)

            ' The delete and every insert share one transaction, so a failure anywhere up to the
            ' commit is rolled back in the Catch block and leaves the stored steps as they were.
            objUTAF.BeginTransaction()
            Dim query As Object = "DELETE FROM componentsteps where (TestScriptComponentID=" + iComponentID.ToString() + " and ProjectID=" + GlobalVariables.ProjectID.ToString() + ")"
            objUTAF.ExecuteSQLQuery(query)

            ' Stops at Rows.Count - 2 to skip the grid's trailing new-row placeholder.
            For i As Integer = 0 To dgvStepTable.Rows.Count - 2
                Dim row As DataRow = dt.NewRow()

                ' j runs over the grid columns after cell 0, so cell j + 1 maps to row field j +
                ' 3; with 8 columns j goes 0 to 6 and fills fields 3 to 9.
                For j As Integer = 0 To dgvStepTable.Columns.Count - 2


                    If dgvStepTable.Rows(i).Cells(j + 1).EditedFormattedValue = Nothing Then
                        If j = (dgvStepTable.Columns.Count - 1) Then
                            row(j + 3) = ""
                        End If
                    Else
                        row(j + 3) = dgvStepTable.Rows(i).Cells(j + 1).EditedFormattedValue.ToString()

                        ' The key columns are filled only inside the branch for non-empty cells,
                        ' so a row gets them once any of its cells holds a value; a row without
                        ' them is blank and is left out below.
                        row(0) = (i + 1).ToString()
                        row(1) = iComponentID
                        row(2) = GlobalVariables.ProjectID

                    End If

                Next
                dt.Rows.Add(row)
                ' A blank row still gets a row in dt but no INSERT. SrNo keeps the grid position,
                ' so for rows "A", blank, "C" the stored SrNo values are 1 and 3.
                If IsDBNull(row(0)) Then Continue For

                ' Single quotes in each text value are doubled before it is placed inside the SQL
                ' literal; the three key values are numeric and are not quoted.
                query = "INSERT INTO componentsteps VALUES(" + row(0) + "," + row(1) + "," + row(2) + ",'" + Replace(row(3).ToString(), "'", "''") + "','" + Replace(row(4).ToString(), "'", "''") + "','" + Replace(row(5).ToString(), "'", "''") + "','" + Replace(row(6).ToString(), "'", "''") + "','" + Replace(row(7).ToString(), "'", "''") + "','" + Replace(row(8).ToString(), "'", "''") + "','" + Replace(row(9).ToString(), "'", "''") + "')"
                objUTAF.ExecuteSQLQuery(query)

            Next
            objUTAF.CommitTransaction()

            HasValueChanged = False


            ' After the commit, every script that has a step named after this component is marked
            ' Sync=1 in testscripts, one UPDATE per matching ScriptID.
            Dim selectScriptID = "SELECT ScriptID FROM scriptsteps where (StepName='" & Replace(scriptFileName, "'", "''") & "' And ProjectID = " + GlobalVariables.ProjectID.ToString + ")"

            Dim scriptIDDS As DataSet = objUTAF.Import(selectScriptID)
            If scriptIDDS.Tables(0).Rows.Count = 0 Then
            Else
                For i = 0 To scriptIDDS.Tables(0).Rows.Count - 1
                    Dim scriptID As String = scriptIDDS.Tables(0).Rows(i)(0).ToString()

                    Dim updateSyncQuery = "UPDATE testscripts SET Sync=1 where (ProjectID=" + GlobalVariables.ProjectID.ToString() + " And id=" & scriptID & ")"

                    objUTAF.ExecuteSQLQuery(updateSyncQuery)
                Next

            End If


            GlobalFunctions.DisplayMessage("Done", MessageType.None)

        Catch ex As Exception
            ' Also reached when the sync update or the final message fails after the commit.
            objUTAF.RollbackTransaction()
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Writes the chosen item into the cell the combo was opened over and hides the combo again,
    ''' ending the edit started in dgvStepTable_CellClick.
    ''' </summary>
    Private Sub cmbTestObject_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTestObject.SelectedIndexChanged


        If (Not dgvStepTable.CurrentCell.Value = cmbTestObject.Text) Then


            dgvStepTable.CurrentCell.Value = cmbTestObject.Text
        End If

        cmbTestObject.Visible = False


    End Sub

    ''' <summary>
    ''' Opens the floating combo over a page (1), object (2) or operation (3) cell, filled for that
    ''' column. A click on any other column hides it. Any exception ends the handler silently,
    ''' leaving the combo in whatever state it reached.
    ''' </summary>
    Private Sub dgvStepTable_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStepTable.CellClick
        Try
            Dim stepDS As DataSet
            Dim currentCellClick As Drawing.Rectangle
            If (e.RowIndex > -1) Then


                stepDS = New DataSet()
                stepDS = Nothing

                Dim isUtilFunction As Boolean = False
                If e.ColumnIndex = 2 Or e.ColumnIndex = 1 Or e.ColumnIndex = 3 Then
                    If e.ColumnIndex = 1 Then
                        cmbTestObject.Items.Clear()
                        ' Column 1 lists every object page, headed by an empty item so the cell
                        ' can be cleared.
                        Dim pagesList = objUTAF.getObjectPagesList()

                        cmbTestObject.Items.Add("")
                        For Each pageWinFrame In pagesList
                            cmbTestObject.Items.Add(pageWinFrame)

                        Next

                    ElseIf e.ColumnIndex = 2 Then

                        ' With no page chosen in cell 1, the object column offers utility function
                        ' names instead of page objects.
                        If String.IsNullOrEmpty(CType(dgvStepTable.CurrentRow.Cells(1).Value, String)) Then
                            Dim utilFuncsList = objUTAF.getUtilFunctionsList
                            cmbTestObject.Items.Clear()
                            cmbTestObject.Items.Add("")
                            For Each utilFunc In utilFuncsList
                                cmbTestObject.Items.Add(utilFunc)
                            Next

                        Else

                            Dim windowFrameObject = dgvStepTable.CurrentRow.Cells(1).Value
                            cmbTestObject.Items.Clear()

                            cmbTestObject.Items.Add("")

                            ' The tool ID passed to getObjectPageID is 3, the same value the
                            ' object-map drop uses.
                            Dim iToolID As Object = 3


                            Dim iPageID = objUTAF.getObjectPageID(windowFrameObject, iToolID)

                            ' Lists the objects stored for the chosen page in this project, taken
                            ' from column 3 of objectsinfo, and appends a fixed dynamic-object
                            ' entry.
                            Dim readObjectsQuery = "SELECT * FROM objectsinfo where (PageID=" + iPageID.ToString() + " and ProjectID=" + GlobalVariables.ProjectID.ToString() + ")"

                            stepDS = objUTAF.Import(readObjectsQuery)

                            For i As Integer = 0 To stepDS.Tables(0).Rows.Count - 1
                                cmbTestObject.Items.Add(stepDS.Tables(0).Rows(i)(3).ToString())

                            Next
                            cmbTestObject.Items.Add("WebElement::DynamicObject")
                        End If


                    ElseIf e.ColumnIndex = 3 Then 'Test operation is being clicked
                        Dim winFrameName As String = ""
                        cmbTestObject.Visible = True

                        isUtilFunction = CheckUtilFunc(dgvStepTable.CurrentRow.Cells(2).Value)

                        If String.IsNullOrEmpty(CType(dgvStepTable.CurrentRow.Cells(2).Value, String)) Then
                            cmbTestObject.Items.Clear()
                            cmbTestObject.Refresh()
                        Else

                            ' An object name without "::" is treated as a utility function and
                            ' gets that function's actions. A name such as "WebEdit::UserName" is
                            ' split on "::", and its first part, "WebEdit", selects the object
                            ' actions.
                            If Not dgvStepTable.CurrentRow.Cells(2).Value.Contains("::") Then

                                Dim utilFunction As Object = dgvStepTable.CurrentRow.Cells(2).Value
                                cmbTestObject.Items.Clear()
                                cmbTestObject.Items.Add("")
                                Dim utilMethodID = objUTAF.getUtilFunctionID(CType(utilFunction, String))

                                Dim utilActionsList = objUTAF.getUtilActionsList(utilMethodID)
                                For Each utilAction In utilActionsList
                                    cmbTestObject.Items.Add(utilAction)
                                Next
                            Else
                                Dim selectedPageWinFrameSplit As String() = Split(CType(dgvStepTable.CurrentRow.Cells(2).Value, String), "::")
                                Dim objectName As String = selectedPageWinFrameSplit(0)

                                cmbTestObject.Items.Clear()
                                cmbTestObject.Items.Add("")

                                Dim iobjectID = objUTAF.getObjectID(objectName)
                                Dim actionsList = objUTAF.getActionsList(iobjectID)
                                For Each operationName In actionsList
                                    cmbTestObject.Items.Add(operationName)
                                Next
                            End If
                        End If
                    End If
                    ' The cell rectangle is relative to the grid, so the grid's Left and Top are
                    ' added to place the combo in the grid's parent exactly over the cell.
                    currentCellClick = dgvStepTable.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)

                    cmbTestObject.Left = currentCellClick.Left + dgvStepTable.Left
                    cmbTestObject.Top = currentCellClick.Top + dgvStepTable.Top

                    cmbTestObject.BringToFront()

                    cmbTestObject.Width = currentCellClick.Width
                    cmbTestObject.Height = currentCellClick.Height
                    cmbTestObject.Text = CType(dgvStepTable.CurrentCell.Value, String)

                    cmbTestObject.Visible = True
                    cmbTestObject.Focus()
                    cmbTestObject.Show()
                    ' Drops the list open at once so one click both positions and opens the
                    ' editor.
                    cmbTestObject.DroppedDown = True

                Else

                    cmbTestObject.Items.Clear()
                    cmbTestObject.Visible = False

                End If

            End If

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Any committed cell change, including those made in code, marks the grid as changed.
    ''' </summary>
    Private Sub dgvStepTable_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStepTable.CellValueChanged
        HasValueChanged = True
    End Sub

    Public Function GetSelectedRows() As DataGridViewSelectedRowCollection
        Return dgvStepTable.SelectedRows
    End Function

    ''' <summary>
    ''' Inserts copies of the given rows at the current row. Each copy's cell values are set one by
    ''' one from the source row. The insert position is reduced by the number of rows already
    ''' inserted, and all rows are renumbered afterwards.
    ''' </summary>
    Public Sub InsertSelectedRows(ByVal rowCollection As DataGridViewSelectedRowCollection)
        Dim count As Integer = 0

        For Each row As DataGridViewRow In rowCollection
            Dim newRow As New DataGridViewRow()
            newRow = CType(row.Clone, DataGridViewRow)
            Dim index As Integer = 0
            For Each cell As DataGridViewCell In row.Cells
                newRow.Cells(index).Value = cell.Value
                index = index + 1
            Next

            dgvStepTable.Rows.Insert(dgvStepTable.CurrentRow.Index - count, newRow)
            count = count + 1
        Next

        ReOrganizeRowNumbers()
        ' Update Data
        HasValueChanged = True
    End Sub

    ''' <summary>
    ''' With nothing selected, the message is shown and the loop has nothing to remove. The
    ''' placeholder row at the end is refused, and the remaining rows are renumbered.
    ''' </summary>
    Public Sub DeleteSelectedRows()
        If dgvStepTable.SelectedRows.Count = 0 Then
            MessageBox.Show("No Rows are selected to delete.")
        End If

        For Each row As DataGridViewRow In dgvStepTable.SelectedRows
            If row.Index = dgvStepTable.Rows.Count - 1 Then
                MessageBox.Show("Last row cannot be deleted as it is still uncommited.")
            Else
                dgvStepTable.Rows.Remove(row)
                'Update Data
                HasValueChanged = True
            End If
        Next
        ReOrganizeRowNumbers()
    End Sub

    Public Sub ImportStepDescription(ByVal fileName As String)
        Dim objSpiralExcel As New SpiralLibrary.SpiralExcel
        Dim stepsDS As System.Data.DataSet = objSpiralExcel.Import(fileName)

        Dim loopCount As Integer = stepsDS.Tables(0).Rows.Count - 1

        For i As Integer = 0 To loopCount
            ' Excel column 2 becomes Test Operation (cell 3) and column 1 becomes Step Description
            ' (cell 6); the other cells are left empty.
            Dim newRow As String() = {"", "", "", stepsDS.Tables(0).Rows(i)(2).ToString(), "", "", stepsDS.Tables(0).Rows(i)(1).ToString()}
            dgvStepTable.Rows.Add(newRow)

        Next
        ReOrganizeRowNumbers()


    End Sub

    ''' <summary>
    ''' Marks each selected row with "YES" in cell 7 and a light yellow background; SaveTable stores
    ''' that marker in IsCommented.
    ''' </summary>
    Public Sub CommentSelectedRows() Implements ISpiralGrids.CommentSelectedRows
        Dim count As Integer = 0

        For Each row As DataGridViewRow In dgvStepTable.SelectedRows

            CommentRow(row.Index)
            count = row.Index

        Next

    End Sub

    ''' <summary>
    ''' Marks each selected row with "PAUSE" in cell 7 and a red background; PopulateGridview
    ''' restores this from the same marker.
    ''' </summary>
    Public Sub InsertBreakPoint()
        Dim count As Integer = 0

        For Each row As DataGridViewRow In dgvStepTable.SelectedRows

            InsertBreakpointRow(row.Index)
            count = row.Index

        Next

    End Sub

    ''' <summary>
    ''' Clears the marker in cell 7 and resets the color, so a breakpoint row and a commented row
    ''' both go back to a plain step.
    ''' </summary>
    Public Sub RemoveBreakPoint()
        Dim count As Integer = 0

        For Each row As DataGridViewRow In dgvStepTable.SelectedRows
            RemoveBreakpointRow(row.Index)
            count = row.Index
        Next

    End Sub

    Public Sub UnCommentSelectedRows() Implements ISpiralGrids.UnCommentSelectedRows

        For Each row As DataGridViewRow In dgvStepTable.SelectedRows

            UnCommentRow(row.Index)

        Next

    End Sub

    ''' <summary>
    ''' Loops from 1 to the column count and styles cell i - 1, so every cell from 0 to the last is
    ''' colored.
    ''' </summary>
    Private Sub CommentRow(ByVal rowNumber As Integer)
        dgvStepTable.Rows(rowNumber).Cells(7).Value = "YES"

        For i = 1 To dgvStepTable.Columns().Count
            dgvStepTable.Rows(rowNumber).Cells(i - 1).Style.BackColor = Color.LightYellow
        Next
        HasValueChanged = True

    End Sub

    Private Sub InsertBreakpointRow(ByVal rowNumber As Integer)
        dgvStepTable.Rows(rowNumber).Cells(7).Value = "PAUSE"

        For i = 1 To dgvStepTable.Columns().Count
            dgvStepTable.Rows(rowNumber).Cells(i - 1).Style.BackColor = Color.Red
        Next
        HasValueChanged = True
    End Sub

    Private Sub RemoveBreakpointRow(ByVal rowNumber As Integer)
        dgvStepTable.Rows(rowNumber).Cells(7).Value = ""

        For i = 1 To dgvStepTable.Columns().Count
            dgvStepTable.Rows(rowNumber).Cells(i - 1).Style.BackColor = SystemColors.ControlLight
        Next
        HasValueChanged = True
    End Sub


    Private Sub UnCommentRow(ByVal rowNumber As Integer)
        dgvStepTable.Rows(rowNumber).Cells(7).Value = ""

        For i = 1 To dgvStepTable.Columns().Count

            dgvStepTable.Rows(rowNumber).Cells(i - 1).Style.BackColor = SystemColors.ControlLight

        Next
        HasValueChanged = True
    End Sub


    ''' <summary>
    ''' Only "Above" and "Below" insert one empty row; any other value changes nothing but the
    ''' numbering.
    ''' </summary>
    Public Sub InsertNewRow(ByVal strPosition As String) Implements ISpiralGrids.InsertNewRow

        If strPosition = "Above" Then
            dgvStepTable.Rows.Insert(dgvStepTable.CurrentRow.Index, 1)
        ElseIf strPosition = "Below" Then

            ' No row can go below the placeholder row, since that row must stay last.
            If dgvStepTable.CurrentRow.Index = dgvStepTable.Rows.Count - 1 Then
                MessageBox.Show("Row cannot be inserted below uncommited row.")
            Else
                dgvStepTable.Rows.Insert(dgvStepTable.CurrentRow.Index + 1, 1)
            End If

        End If
        ReOrganizeRowNumbers()

    End Sub

    ''' <summary>
    ''' Writes the 1-based position into cell 0 of every row, the placeholder included; SaveTable
    ''' numbers stored rows the same way.
    ''' </summary>
    Public Function ReOrganizeRowNumbers()
        For i = 0 To dgvStepTable.Rows.Count - 1
            dgvStepTable.Rows(i).Cells(0).Value = i + 1
        Next
    End Function

    ''' <summary>
    ''' True when the current row is the placeholder at the end. With no current row it returns the
    ''' default, False.
    ''' </summary>
    Public Function IsLastRow() As Boolean Implements ISpiralGrids.IsLastRow

        If Not dgvStepTable.CurrentRow Is Nothing Then

            If dgvStepTable.CurrentRow.Index = dgvStepTable.Rows.Count - 1 Then
                Return True
            Else
                Return False
            End If
        Else
        End If
    End Function

    ''' <summary>
    ''' True only when utilFuncDS holds at least one table. An exception, such as a
    ''' NullReferenceException when it is Nothing, yields False, and the empty branch falls through
    ''' to the default False.
    ''' </summary>
    Private Function CheckUtilFunc(currentCellTestObj As String) As Boolean
        Try
            If utilFuncDS.Tables.Count > 0 Then
                Return True
            Else


            End If
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fires as soon as an edit starts changing a cell, before the value is committed, so the flag
    ''' is set even for edits that are not finished.
    ''' </summary>
    Private Sub dgvStepTable_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvStepTable.CurrentCellDirtyStateChanged
        HasValueChanged = True
    End Sub

    ''' <summary>
    ''' The tree offers its nodes for Move; taking that effect lets them be dropped on the grid.
    ''' </summary>
    Private Sub dgvStepTable_DragEnter(sender As Object, e As DragEventArgs) Handles dgvStepTable.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Accepts a page node dropped from the tree whose grandparent is "Object Map" and appends one
    ''' step for each object on that page, in SrNo order.
    ''' </summary>
    Private Sub dgvStepTable_DragDrop(sender As Object, e As DragEventArgs) Handles dgvStepTable.DragDrop

        ' The drop is accepted only for a node two levels under a node titled "Object Map". The
        ' null-conditional chain makes any other payload, or a node nearer the root, skip the
        ' block.
        Dim node = DirectCast(e.Data.GetData(GetType(TreeNode)), TreeNode)
        e.Effect = DragDropEffects.Copy
        If node?.Parent?.Parent?.Text = "Object Map" Then

            Dim selectedPageWinFrame As Object = node.Text
            Dim iToolID As Object = 3

            Dim iPageID = objUTAF.getObjectPageID(selectedPageWinFrame, iToolID)

            Dim readObjectsQuery = "SELECT * FROM objectsinfo where (PageID=" + iPageID.ToString() + " and ProjectID=" + GlobalVariables.ProjectID.ToString() + ") Order By SrNo Asc"


            Dim stepDS As DataSet = objUTAF.Import(readObjectsQuery)

            Try
                ' RowCount includes the placeholder row, so the first appended step lands at index
                ' RowCount - 1. With 3 steps plus the placeholder, the first new row is index 3.
                Dim rowCount = dgvStepTable.RowCount
                Dim loopsCount = stepDS.Tables(0).Rows.Count

                For i As Integer = 0 To loopsCount - 1
                    dgvStepTable.Rows.Add()
                    dgvStepTable.Rows(i + rowCount - 1).Cells(0).Value = i + 1

                    dgvStepTable.Rows(i + rowCount - 1).Cells(1).Value = selectedPageWinFrame

                    dgvStepTable.Rows(i + rowCount - 1).Cells(2).Value = stepDS.Tables(0).Rows(i)(3).ToString()
                    dgvStepTable.Rows(i + rowCount - 1).Cells(3).Value = SelectDefaultOperation(stepDS.Tables(0).Rows(i)(3).ToString())

                    ' For "WebEdit::UserName", Split(":") gives "WebEdit", "" and "UserName", so
                    ' the test data becomes "PV#UserName". A name with fewer than two colons
                    ' throws here, and the empty Catch keeps the rows added so far.
                    dgvStepTable.Rows(i + rowCount - 1).Cells(4).Value = "PV#" & stepDS.Tables(0).Rows(i)(3).ToString.Split(":")(2)

                Next
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Picks the default operation from the text before the first ":". "WebEdit::UserName" gives
    ''' "WebEdit" and so "SetText". An unknown type gives "".
    ''' </summary>
    Private Function SelectDefaultOperation(sObjectMapElementName As String)
        Dim sObjectToolkitType As Object = sObjectMapElementName.Split(":")(0)

        Select Case (sObjectToolkitType)
            Case "Browser"
                Return "SyncAndVerify"
            Case "WebButton", "WebCheckBox", "WebElement", "Link", "WebLink"
                Return "Click"
            Case "WebPassword"
                Return "SetPassword"
            Case "WebEdit"
                Return "SetText"
            Case "WebList"
                Return "SelectItemFromList"
            Case "WebRadioGroup"
                Return "Click"
            Case "WebTable"
                Return "GetTableCellData"
            Case "WebInput"
                Return "Click"
            Case "WebRadio"
                Return "Click"
            Case "WebSelect"
                Return "SelectItemFromList"
            Case "XMLElement"
                Return "VerifyXMLValueByXPath"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Writes a "TestCase" sheet with headers in A1 to C1, then one row per step from row 2,
    ''' labeled "Step 0", "Step 1" and so on. The placeholder row is skipped.
    ''' </summary>
    Public Sub export()
        ' Output this data grid view to Excel, in TestCasesForALM on the current user's desktop.
        Dim FileName As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "TestCasesForALM", "Exported_TestCases.xls")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FileName))

        Dim app As New Excel.Application
        app.Visible = True
        app.UserControl = True

        Dim book As Excel.Workbook = app.Workbooks.Add

        Dim sheet As Excel.Worksheet = CType(book.Sheets("sheet1"), Excel.Worksheet)

        app.Range("A50:I50").EntireColumn.AutoFit()

        With book
            .Sheets("Sheet1").Select()
            .Sheets(1).Name = "TestCase"

        End With

        sheet.Cells(1).value = "Step Name"
        sheet.Cells(2).value = "Description"
        sheet.Cells(3).value = "Expected"


        Dim cell As String
        For i As Integer = 0 To dgvStepTable.RowCount - 2

            sheet.Cells(i + 2, 1).value = "Step " & i

            cell = Convert.ToString(dgvStepTable.Rows(i).Cells(6).Value)
            ' A description holding ":::" is split on ":" into description and expected result.
            ' "Enter name:::Name shown" gives "Enter name", "", "" and "Name shown", so parts 0
            ' and 3 are used.
            If cell.Contains(":::") Then
                sheet.Cells(i + 2, 2).value = cell.Split(":")(0)
                sheet.Cells(i + 2, 3).value = cell.Split(":")(3)
            Else
                sheet.Cells(i + 2, 2).value = cell
            End If

        Next
        sheet.Columns.AutoFit()
        Dim bTestFile As Boolean = False

        Try
            ' OpenWrite creates the file if it is absent, and the existence check below then
            ' deletes it, so SaveAs writes to a path cleared of any earlier file.
            Dim fs As System.IO.FileStream = System.IO.File.OpenWrite(FileName)
            fs.Close()
        Catch ex As Exception
            bTestFile = False
        End Try

        If System.IO.File.Exists(FileName) Then
            System.IO.File.Delete(FileName)
        End If
        book.SaveAs(FileName)


        ' The saved workbook is opened again in a second Excel instance, separate from the one
        ' that built it.
        Dim oExcel As New Excel.Application

        oExcel.Workbooks.Open(FileName)

        oExcel.Visible = True


    End Sub

    Private Sub dgvStepTable_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvStepTable.KeyDown

        ' F1 shows the current cell's column index and value, then opens the documentation start
        ' page in the default browser.
        If e.KeyCode = Keys.F1 Then
            MsgBox(dgvStepTable.CurrentCell.ColumnIndex)
            MsgBox(dgvStepTable.CurrentCell.Value)

            Dim mylink = "http://localhost:8080/SpiralDocumentation/"
            Process.Start(mylink)

        End If

    End Sub

    Private Sub cmbTestObject_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTestObject.SelectedValueChanged


        ' Only a selection in the operation column (3) pre-fills the test data (cell 4) and output
        ' variable (cell 5) columns, which are cleared first.
        If (dgvStepTable.CurrentCell.ColumnIndex = 3) Then

            Dim winFrameName As String = ""
            Dim objectName As String = ""

            dgvStepTable.Rows(dgvStepTable.CurrentCell.RowIndex).Cells(dgvStepTable.CurrentCell.ColumnIndex + 1).Value = ""

            dgvStepTable.Rows(dgvStepTable.CurrentCell.RowIndex).Cells(dgvStepTable.CurrentCell.ColumnIndex + 2).Value = ""


            Dim readActionDs As DataSet

            ' The operation is looked up in operations first and in utiloperations only when no
            ' row matches; the first matching row's two columns feed cells 4 and 5.
            Dim readActionQuery = "SELECT TestData,RuntimeVariable FROM operations where (Operation='" & Replace(cmbTestObject.Text, "'", "''") & "')"

            readActionDs = objUTAF.Import(readActionQuery)

            If readActionDs.Tables(0).Rows.Count = 0 Then
                readActionQuery = "SELECT TestData,RuntimeVariable FROM utiloperations where (utilOperation='" & Replace(cmbTestObject.Text, "'", "''") & "')"
                readActionDs = objUTAF.Import(readActionQuery)
            End If

            Try

                ' When neither table matches, reading row 0 throws, and both values stay "".
                winFrameName = readActionDs.Tables(0).Rows(0)(0).ToString()
                objectName = readActionDs.Tables(0).Rows(0)(1).ToString()

            Catch

            End Try

            Try
                ' The Catch handles a cell whose Value is Nothing, where ToString throws; either
                ' way the cell receives the looked-up value.
                If String.IsNullOrEmpty(dgvStepTable.Rows(dgvStepTable.CurrentCell.RowIndex).Cells(dgvStepTable.CurrentCell.ColumnIndex + 1).Value.ToString()) Then
                    dgvStepTable.Rows(dgvStepTable.CurrentCell.RowIndex).Cells(dgvStepTable.CurrentCell.ColumnIndex + 1).Value = winFrameName
                End If
            Catch
                dgvStepTable.Rows(dgvStepTable.CurrentCell.RowIndex).Cells(dgvStepTable.CurrentCell.ColumnIndex + 1).Value = winFrameName
            End Try
            Try
                If String.IsNullOrEmpty(dgvStepTable.Rows(dgvStepTable.CurrentCell.RowIndex).Cells(dgvStepTable.CurrentCell.ColumnIndex + 2).Value.ToString()) Then
                    dgvStepTable.Rows(dgvStepTable.CurrentCell.RowIndex).Cells(dgvStepTable.CurrentCell.ColumnIndex + 2).Value = objectName
                End If
            Catch
                dgvStepTable.Rows(dgvStepTable.CurrentCell.RowIndex).Cells(dgvStepTable.CurrentCell.ColumnIndex + 2).Value = objectName
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Editing the step description column renumbers all rows.
    ''' </summary>
    Private Sub dgvStepTable_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStepTable.CellEndEdit
        If e.ColumnIndex = 6 Then
            ReOrganizeRowNumbers()
        End If
    End Sub

End Class
