' Copies and deletes items in the project-explorer tree, whose nodes sit under category roots
' ("Object Map", "Test Data", "Test Script Components", "Test Scripts", "Batch Scripts") and are
' backed by database rows reached through objUTAF. pasteSelectedTable picks a category from the
' grandparent text of copiedNode. It inserts a header row named "Copy of ...", looks up the old
' and new IDs by name, copies each child row to the new ID, then reloads the tree and highlights
' the copy. The two delete methods ask for confirmation, delete child rows before parent rows,
' close a matching open tab, and remove the tree node only while bCanDelete stays True. The
' remaining handlers forward menu clicks, refresh the tree, and enable Project menu items by the
' control type on the selected tab.
#Region "Imports"
Imports SpiralLibrary
#End Region
#Region "SpiralParent"
Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form

#Region "Private Method"
    ''' <summary>
    ''' copiedNode must be a leaf two levels below a category root (root &gt; folder &gt; item):
    ''' Parent.Text is the folder and Parent.Parent.Text is the category. Each branch has the same
    ''' order of steps: insert header, read new ID by name, select source rows, insert them one by
    ''' one. The order matters because every child insert needs the new ID, which exists only after
    ''' the header insert.
    ''' </summary>
    Private Sub pasteSelectedTable()
        Try
            ' The category text is kept here so the highlight step after RefreshProject can still
            ' use it.
            Dim pasteToTable As String = copiedNode.Parent.Parent.Text
            Dim pasteToFieldName As String = ""
            ' If the grandparent text matches none of the five branches, this stays the original
            ' name, and the final Else highlights that node under "Object Map".
            Dim newNodeName As String = copiedNode.Text
            Dim strQuery As String
            Dim objds As Data.DataSet

            If copiedNode.Parent.Parent.Text = "Object Map" Then
                '-------Object Map
                '----Object map Table insertion
                Dim oldNodeName As String = copiedNode.Text
                ' Pasting a copy prefixes again, so copying "Copy of Login" gives "Copy of Copy of
                ' Login".
                newNodeName = "Copy of " + copiedNode.Text
                ' The same toolnum value is written as ToolID and passed to getObjectPageID below,
                ' so the name lookups of both the old and the new page use the same ToolID.
                Dim toolnum As Object = 3
                ' Despite its name, pagenumold holds the folder's path ID; it is written as
                ' FolderPath so the copy lands in the same folder as the source.
                Dim pagenumold As Integer = objUTAF.getPathID(copiedNode.Parent.Text, "ObjectMap")
                strQuery = "INSERT INTO objectpages (PageName,ProjectID,ToolID,FolderPath) VALUES ('" + newNodeName.Replace("'", "''") + "'," + GlobalVariables.ProjectID.ToString + "," & toolnum & "," & pagenumold.ToString & ")"
                objUTAF.ExecuteSQLQuery(strQuery)
                ' The source page ID is found by its old name and the same toolnum.
                Dim pagenum As Integer = objUTAF.getObjectPageID(oldNodeName, toolnum)
                strQuery = "SELECT * FROM objectsinfo where (PageID=" + pagenum.ToString + " and ProjectID=" + GlobalVariables.ProjectID.ToString + ")"
                objds = objUTAF.Import(strQuery)
                ' This name lookup works only because the INSERT above has already run; moving it
                ' earlier would return the wrong ID.
                Dim newpagenum As Integer = objUTAF.getObjectPageID(newNodeName, toolnum)
                ' With no source objects, Count - 1 is -1 and the loop body never runs, so the
                ' copy is an empty page.
                For rowcnt = 0 To (objds.Tables(0).Rows.Count - 1)
                    ' Object rows are renumbered from 1 for the new page, and columns 2 to 6 are
                    ' copied as text. Single quotes are doubled, so O'Brien is written as
                    ' 'O''Brien'.
                    strQuery = "INSERT INTO objectsinfo VALUES(" + (rowcnt + 1).ToString + "," + newpagenum.ToString + ",'" + objds.Tables(0).Rows(rowcnt)(2).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(3).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(4).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(5).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(6).ToString.Replace("'", "''") + "')"
                    ' Each row is a separate statement. An exception midway keeps the header and
                    ' the rows inserted so far, and the Catch only reports it.
                    objUTAF.ExecuteSQLQuery(strQuery)
                Next
            ElseIf copiedNode.Parent.Parent.Text = "Test Data" Then
                '--- Test Data
                Dim oldNodeName As String = copiedNode.Text
                newNodeName = "Copy of " + copiedNode.Text
                ' The source file ID is looked up by table name alone, without the folder.
                Dim oldFileID As Integer = objUTAF.getTestDataFileID(oldNodeName)
                Dim pathID As Integer = objUTAF.getPathID(copiedNode.Parent.Text, "TestData")
                ' The header row must exist before getTestDataFileID can return newFileID on the
                ' next line.
                strQuery = "INSERT INTO testdata (TestDataTableName,ProjectID,FolderPath) VALUES ('" + newNodeName.Replace("'", "''") + "'," + GlobalVariables.ProjectID.ToString + "," + pathID.ToString + ")"
                objUTAF.ExecuteSQLQuery(strQuery)
                Dim newFileID As Integer = objUTAF.getTestDataFileID(newNodeName)
                ' Columns are copied before values, and both use oldFileID, which was read before
                ' any insert.
                strQuery = "SELECT * FROM testdatacolumns where (TableID=" + oldFileID.ToString + " and ProjectID=" + GlobalVariables.ProjectID.ToString + ")"
                objds = objUTAF.Import(strQuery)
                For rowcnt = 0 To (objds.Tables(0).Rows.Count - 1)
                    ' The VALUES list is positional, so its order must match the table's column
                    ' order. Column 0 keeps the source column ID, and only TableID and ProjectID
                    ' change.
                    strQuery = "INSERT INTO testdatacolumns VALUES(" + objds.Tables(0).Rows(rowcnt)(0).ToString + ",'" + objds.Tables(0).Rows(rowcnt)(1).ToString.Replace("'", "''") + "'," + newFileID.ToString + "," + GlobalVariables.ProjectID.ToString + ")"
                    objUTAF.ExecuteSQLQuery(strQuery)
                Next
                ' Because column IDs were kept above, copied values still point at the matching
                ' columns of the new table.
                strQuery = "SELECT * FROM testdatavalues where (TableID=" + oldFileID.ToString + " and ProjectID=" + GlobalVariables.ProjectID.ToString + ")"
                objds = objUTAF.Import(strQuery)
                For rowcnt = 0 To (objds.Tables(0).Rows.Count - 1)
                    ' Source columns 0, 1 and 3 are written unquoted as numbers, column 2 is
                    ' replaced by newFileID, and only column 4 is quoted text.
                    strQuery = "INSERT INTO testdatavalues VALUES(" + objds.Tables(0).Rows(rowcnt)(0).ToString + "," + objds.Tables(0).Rows(rowcnt)(1).ToString + "," + newFileID.ToString + "," + objds.Tables(0).Rows(rowcnt)(3).ToString + ",'" + objds.Tables(0).Rows(rowcnt)(4).ToString.Replace("'", "''") + "')"
                    objUTAF.ExecuteSQLQuery(strQuery)
                Next

            ElseIf copiedNode.Parent.Parent.Text = "Test Script Components" Then
                '------Script Components
                Dim oldNodeName As String = copiedNode.Text
                newNodeName = "Copy of " + copiedNode.Text
                ' Components get their folder ID from getTestScriptComponentPathID instead of
                ' getPathID, and AddTestScriptComponent inserts the header row.
                Dim pathID As Integer = objUTAF.getTestScriptComponentPathID(copiedNode.Parent.Text)
                objUTAF.AddTestScriptComponent(newNodeName, pathID)
                ' Both IDs are looked up by name within the same pathID, so the source and the
                ' copy differ only by the "Copy of " prefix.
                Dim oldFileID As Integer = objUTAF.getTestScriptComponentID(copiedNode.Text, pathID)
                Dim newFileID As Integer = objUTAF.getTestScriptComponentID(newNodeName, pathID)
                strQuery = "SELECT * FROM componentsteps where (TestScriptComponentID=" + oldFileID.ToString + " and ProjectID=" + GlobalVariables.ProjectID.ToString + ")"
                objds = objUTAF.Import(strQuery)
                For rowcnt = 0 To (objds.Tables(0).Rows.Count - 1)
                    ' Unlike object and script steps, step column 0 is kept, not renumbered.
                    ' Column 1 becomes newFileID, column 2 is unquoted, and columns 3 to 9 are
                    ' quoted with quotes doubled.
                    strQuery = "INSERT INTO componentsteps VALUES(" + objds.Tables(0).Rows(rowcnt)(0).ToString + "," + newFileID.ToString + "," + objds.Tables(0).Rows(rowcnt)(2).ToString + ",'" + objds.Tables(0).Rows(rowcnt)(3).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(4).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(5).ToString.Replace("'", "''") + "','" + Replace(objds.Tables(0).Rows(rowcnt)(6).ToString, "'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(7).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(8).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(9).ToString.Replace("'", "''") + "')"
                    objUTAF.ExecuteSQLQuery(strQuery)
                Next
            ElseIf copiedNode.Parent.Parent.Text = "Test Scripts" Then
                '-----Test Scripts
                Dim oldNodeName As String = copiedNode.Text
                newNodeName = "Copy of " + copiedNode.Text
                Dim oldFileid As Integer = objUTAF.getTestScriptID(oldNodeName)
                Dim pathID As Integer = objUTAF.getPathID(copiedNode.Parent.Text, "Script")
                strQuery = "INSERT INTO testscripts (TestScriptName,ProjectID,FolderPath) VALUES ('" + newNodeName.Replace("'", "''") + "'," + GlobalVariables.ProjectID.ToString + "," + pathID.ToString + ")"
                objUTAF.ExecuteSQLQuery(strQuery)
                Dim newFileID As Integer = objUTAF.getTestScriptID(newNodeName)
                ' ORDER BY ID ASC lets the renumbering below keep step order; source IDs 4, 7 and
                ' 9 become 1, 2 and 3.
                strQuery = "SELECT * FROM scriptsteps where (ScriptID=" + oldFileid.ToString + " and ProjectID=" + GlobalVariables.ProjectID.ToString + ") Order by ID ASC"
                objds = objUTAF.Import(strQuery)
                For rowcnt = 0 To (objds.Tables(0).Rows.Count - 1)
                    Dim rowcntnew As Integer = rowcnt + 1
                    ' The new row takes rowcntnew in place of source column 0 and newFileID in
                    ' place of column 1; columns 3 to 8 are quoted text.
                    strQuery = "INSERT INTO scriptsteps VALUES(" + rowcntnew.ToString + "," + newFileID.ToString + "," + objds.Tables(0).Rows(rowcnt)(2).ToString + ",'" + objds.Tables(0).Rows(rowcnt)(3).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(4).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(5).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(6).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(7).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(8).ToString.Replace("'", "''") + "')"
                    objUTAF.ExecuteSQLQuery(strQuery)
                Next
            ElseIf copiedNode.Parent.Parent.Text = "Batch Scripts" Then
                '----BatchScripts

                Dim oldNodeName As String = copiedNode.Text
                newNodeName = "Copy of " + copiedNode.Text
                ' As in the other branches, the source ID is read before the header insert, by
                ' name only.
                Dim oldFileID As Integer = objUTAF.getBatchScriptID(oldNodeName)
                Dim pathID As Integer = objUTAF.getPathID(copiedNode.Parent.Text, "Batch")
                strQuery = "INSERT INTO batchscripts (BatchScriptName,ProjectID,FolderPath) VALUES ('" + newNodeName.Replace("'", "''") + "'," + GlobalVariables.ProjectID.ToString + "," + pathID.ToString + ")"
                objUTAF.ExecuteSQLQuery(strQuery)
                Dim newFileID As Integer = objUTAF.getBatchScriptID(newNodeName)
                strQuery = "SELECT * FROM batchscriptsteps where (ScriptID=" + oldFileID.ToString + " and ProjectID=" + GlobalVariables.ProjectID.ToString + ")"
                objds = objUTAF.Import(strQuery)
                For rowcnt = 0 To (objds.Tables(0).Rows.Count - 1)
                    ' The new script ID goes in the first position in place of source column 0.
                    ' Column 1 is copied unquoted and columns 2 to 5 are quoted.
                    strQuery = "INSERT INTO batchscriptsteps VALUES(" + newFileID.ToString + "," + objds.Tables(0).Rows(rowcnt)(1).ToString + ",'" + objds.Tables(0).Rows(rowcnt)(2).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(3).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(4).ToString.Replace("'", "''") + "','" + objds.Tables(0).Rows(rowcnt)(5).ToString.Replace("'", "''") + "')"
                    objUTAF.ExecuteSQLQuery(strQuery)
                Next
            End If
            ' The tree is reloaded first so the new node exists when HighLightNode searches for
            ' it.
            RefreshProject()
            ' Contains is tested on the captured category text. "Test Script Components" does not
            ' contain "Test Scripts", so each of the four checks matches only its own root.
            If pasteToTable.Contains("Test Data") Then
                HighLightNode(newNodeName, "Test Data")
            ElseIf pasteToTable.Contains("Test Script Components") Then
                HighLightNode(newNodeName, "Test Script Components")
            ElseIf pasteToTable.Contains("Test Scripts") Then
                HighLightNode(newNodeName, "Test Scripts")
            ElseIf pasteToTable.Contains("Batch Scripts") Then
                HighLightNode(newNodeName, "Batch Scripts")
            Else
                HighLightNode(newNodeName, "Object Map")
            End If
        Catch ex As Exception
            ' The stack trace is shown, not ex.Message. Rows inserted before the failure stay in
            ' the database.
            DisplayMessage("Exception occured while pasting selected table:" + ex.StackTrace, MessageType.ErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' The DeleteTable menu item runs the table delete, not the group delete.
    ''' </summary>
    Private Sub DeleteTable_Click(sender As System.Object, e As System.EventArgs) Handles DeleteTable.Click
        DeleteSelectedTable()
    End Sub

    ''' <summary>
    ''' Deletes a folder node sitting directly under a category root, and only when it holds no
    ''' child nodes. Only the folder's path row is removed, matched by ProjectID and folder text.
    ''' </summary>
    Private Sub DeleteSelectedComponentGroup()
        Try
            Dim bCanDelete As Boolean = True
            Dim strTableType As String = String.Empty
            If tvwProjectExplorer.SelectedNode.Parent.Text = "Test Script Components" Then
                strTableType = tvwProjectExplorer.SelectedNode.Text
            End If
            Dim strTableName = tvwProjectExplorer.SelectedNode.Text
            ' GetNodeCount(True) counts descendants at every depth, so one table anywhere under
            ' the folder blocks the delete.
            If tvwProjectExplorer.SelectedNode.GetNodeCount(True) > 0 Then
                MessageBox.Show("Cannot delete as it has one or more tables.")
                bCanDelete = False
            Else
                If tvwProjectExplorer.SelectedNode.Parent.Text = "Test Script Components" Then
                    ' All five categories show the same prompt; No sets bCanDelete False so the
                    ' tree is left unchanged.
                    If MessageBox.Show("Are you sure you want to delete this Component Group?", "Confirm delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Dim strQuery As Object
                        ' The folder is matched by its display text, with single quotes doubled.
                        strQuery = "DELETE FROM testscriptcomponentPath where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And Path='" + tvwProjectExplorer.SelectedNode.Text.Replace("'", "''") + "')"
                        objUTAF.ExecuteSQLQuery(strQuery)
                    Else
                        bCanDelete = False
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Test Data" Then
                    If MessageBox.Show("Are you sure you want to delete this Component Group?", "Confirm delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Dim strQuery As Object
                        strQuery = "DELETE FROM testdatapath where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And Path='" + tvwProjectExplorer.SelectedNode.Text.Replace("'", "''") + "')"
                        objUTAF.ExecuteSQLQuery(strQuery)
                    Else
                        bCanDelete = False
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Test Scripts" Then
                    If MessageBox.Show("Are you sure you want to delete this Component Group?", "Confirm delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Dim strQuery As Object
                        strQuery = "DELETE FROM testscriptpath where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And Path='" + tvwProjectExplorer.SelectedNode.Text.Replace("'", "''") + "')"
                        objUTAF.ExecuteSQLQuery(strQuery)
                    Else
                        bCanDelete = False
                    End If

                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Batch Scripts" Then
                    If MessageBox.Show("Are you sure you want to delete this Component Group?", "Confirm delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Dim strQuery As Object
                        strQuery = "DELETE FROM batchscriptspath where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And Path='" + tvwProjectExplorer.SelectedNode.Text.Replace("'", "''") + "')"
                        objUTAF.ExecuteSQLQuery(strQuery)
                    Else
                        bCanDelete = False
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Object Map" Then
                    If MessageBox.Show("Are you sure you want to delete this Component Group?", "Confirm delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Dim strQuery As Object
                        strQuery = "DELETE FROM objectmappath where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And Path='" + tvwProjectExplorer.SelectedNode.Text.Replace("'", "''") + "')"
                        objUTAF.ExecuteSQLQuery(strQuery)
                    Else
                        bCanDelete = False
                    End If
                End If
            End If
            ' If the parent text matches none of the five roots, no row is deleted, yet bCanDelete
            ' stays True, so the node is still removed and the tree reloaded.
            If bCanDelete = True Then
                ' The node is removed before RefreshProject, which then rebuilds the tree.
                tvwProjectExplorer.SelectedNode.Remove()
                DisplayMessage("Done", MessageType.None)
                RefreshProject()
            End If
        Catch ex As Exception
            ' Only ex.Message is shown here, unlike the stack trace in the other two methods.
            DisplayMessage("Error : " + ex.Message, MessageType.ErrorMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Handles both a folder directly under "Object Map" and a leaf table under any category. The
    ''' reference check through ReflectNewTableName must pass before any prompt or delete runs.
    ''' </summary>
    Private Sub DeleteSelectedTable()
        Try
            Dim bCanDelete As Boolean = True
            Dim strTableType As String = String.Empty
            ' Every branch assigns the grandparent's text, so strTableType always equals it.
            If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Then
                strTableType = tvwProjectExplorer.SelectedNode.Parent.Parent.Text
            ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Script Components" Then
                strTableType = tvwProjectExplorer.SelectedNode.Parent.Parent.Text
            Else
                strTableType = tvwProjectExplorer.SelectedNode.Parent.Parent.Text
            End If
            Dim strTableName = tvwProjectExplorer.SelectedNode.Text
            ' CanReflectChange is set True and read back after ReflectNewTableName, so only that
            ' call can turn it False and block the delete.
            CanReflectChange = True
            Dim strTblType As String = String.Empty
            ' Category text is mapped to a TableType name. A grandparent matching no category
            ' leaves strTblType empty when it is passed on.
            If strTableType = "Test Script Components" Then
                strTblType = TableType.StepTables.ToString
            ElseIf strTableType = "Test Scripts" Then
                strTblType = TableType.SuiteTables.ToString
            ElseIf strTableType = "Batch Scripts" Then
                strTblType = TableType.CycleDriverTables.ToString
            ElseIf strTableType = "Test Data" Then
                strTblType = TableType.TestData.ToString
            ElseIf strTableType = "Object Map" Then
                strTblType = TableType.ObjectMap.ToString
            End If
            ' The result is read back through CanReflectChange, not through a return value.
            ReflectNewTableName(strTblType, strTableName, " ", True)
            If Not CanReflectChange Then
                MessageBox.Show("Cannot delete as it is referred by one or more tables.")
                bCanDelete = False
            Else
                ' A node directly under "Object Map" is a folder. This branch deletes the folder with
                ' its pages and their objects.
                If tvwProjectExplorer.SelectedNode.Parent.Text = "Object Map" Then
                    '----parent is dropped object of root node.
                    If MessageBox.Show("Are you sure you want to delete this Object Map?", "Confirm delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        ' The folder ID is resolved from its text, then bound as @p1 in the three
                        ' parameterized deletes.
                        Dim iFolderID As Integer = objUTAF.getObjectPathID(tvwProjectExplorer.SelectedNode.Text)
                        ' Objects must go first: the subquery finds them through objectpages rows,
                        ' and deleting the pages first would leave those objects behind.
                        objUTAF.ExecuteSQLQuery("DELETE FROM objectsinfo WHERE ProjectID=@p0 AND PageID IN (SELECT ID FROM objectpages WHERE ProjectID=@p0 AND FolderPath=@p1)", GlobalVariables.ProjectID, iFolderID)
                        objUTAF.ExecuteSQLQuery("DELETE FROM objectpages WHERE ProjectID=@p0 AND FolderPath=@p1", GlobalVariables.ProjectID, iFolderID)
                        ' The folder row goes last, after the pages that point to it through
                        ' FolderPath.
                        objUTAF.ExecuteSQLQuery("DELETE FROM objectmappath WHERE ProjectID=@p0 AND ID=@p1", GlobalVariables.ProjectID, iFolderID)
                    Else
                        bCanDelete = False
                    End If
                ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Object Map" Then
                    If MessageBox.Show("Are you sure you want to delete this Object?", "Confirm delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Dim strPageName As String = tvwProjectExplorer.SelectedNode.Text
                        Dim strQuery As Object
                        ' The same toolnum value used when pasting, so this name lookup finds
                        ' pages created that way.
                        Dim toolnum As Object = 3
                        Dim pagenum As Object = objUTAF.getObjectPageID(strPageName, toolnum)
                        ' The objects are deleted before their page row, both filtered by
                        ' ProjectID.
                        strQuery = "DELETE FROM objectsinfo where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And PageID=" & pagenum & ")"
                        objUTAF.ExecuteSQLQuery(strQuery)
                        strQuery = "DELETE FROM objectpages where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And ID=" & pagenum & ")"
                        objUTAF.ExecuteSQLQuery(strQuery)
                        Dim nTabMainTabPageCount As Integer = 0
                        ' Count is re-read on each pass. With no tabs, 0 > -1 ends the loop at
                        ' once, and Exit Do closes at most one matching tab.
                        Do Until nTabMainTabPageCount > tabMain.TabPages.Count - 1
                            If tabMain.TabPages.Count > 0 Then                                          'delete respective tabpage of node which is being deleted
                                Dim strTabPagePath As String
                                strTabPagePath = tabMain.TabPages(nTabMainTabPageCount).Text
                                ' Compares the whole title: the tree opens a page as "ObjectMap\<name>",
                                ' New Table as "ObjectMap\<folder>\<name>".
                                If IsSelectedTableTab(strTabPagePath, tvwProjectExplorer.SelectedNode.Text) Then
                                    RemoveTab(nTabMainTabPageCount)
                                    Exit Do
                                End If
                            End If
                            nTabMainTabPageCount = nTabMainTabPageCount + 1
                        Loop
                    Else
                        bCanDelete = False
                    End If
                Else
                    ' Leaf tables in the other four categories; the grandparent text picks which
                    ' tables to clear.
                    If MessageBox.Show("Are you sure you want to delete this table?", "Confirm delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        DisplayMessage("Deleting file", MessageType.None)

                        If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Data" Then
                            ' Values, then columns, then the header row, so no child rows are left
                            ' pointing at a removed header.
                            Dim nodeID As Integer = objUTAF.getTestDataFileID(tvwProjectExplorer.SelectedNode.Text.ToString)
                            Dim strQuery As Object
                            strQuery = "DELETE FROM testdatavalues where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And TableID=" & nodeID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                            strQuery = "DELETE FROM testdatacolumns where  (ProjectID=" + GlobalVariables.ProjectID.ToString + " And TableID=" & nodeID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                            strQuery = "DELETE FROM testdata where  (ProjectID=" + GlobalVariables.ProjectID.ToString + " And ID=" & nodeID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                        ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Script Components" Then
                            ' A component is found by name within its folder, so the folder's path
                            ' ID must be resolved first.
                            Dim nodeID As Integer = objUTAF.getTestScriptComponentPathID(tvwProjectExplorer.SelectedNode.Parent.Text.ToString)
                            Dim ComponentID As Integer = objUTAF.getTestScriptComponentID(tvwProjectExplorer.SelectedNode.Text.ToString, nodeID)
                            Dim strQuery As Object
                            strQuery = "DELETE FROM componentsteps where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And TestScriptComponentID=" & ComponentID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                            strQuery = "DELETE FROM testscriptcomponents where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And ID=" & ComponentID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                        ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Then
                            Dim nodeID As Integer = objUTAF.getTestScriptID(tvwProjectExplorer.SelectedNode.Text.ToString)
                            Dim strQuery As Object
                            ' Steps are deleted before the script row that owns them.
                            strQuery = "DELETE FROM scriptsteps where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And ScriptID=" & nodeID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                            strQuery = "DELETE FROM testscripts where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And ID=" & nodeID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                        ElseIf tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Then
                            Dim nodeID As Integer = objUTAF.getBatchScriptID(tvwProjectExplorer.SelectedNode.Text.ToString)
                            Dim strQuery As Object
                            ' Batch steps first, then the batch script header.
                            strQuery = "DELETE FROM batchscriptsteps where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And ScriptID=" & nodeID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                            strQuery = "DELETE FROM batchscripts where (ProjectID=" + GlobalVariables.ProjectID.ToString + " And ID=" & nodeID & ")"
                            objUTAF.ExecuteSQLQuery(strQuery)
                        End If
                        Dim nTabMainTabPageCount As Integer = 0
                        ' Compares the whole title the program gives the deleted table's tab.
                        Dim strTabTitle As String = SelectedTableTabTitle(tvwProjectExplorer.SelectedNode.Text)
                        Do Until nTabMainTabPageCount > tabMain.TabPages.Count - 1
                            If tabMain.TabPages.Count > 0 Then      'delete respective tabpage of node which is being deleted
                                Dim strTabPath As String = tabMain.TabPages(nTabMainTabPageCount).Text
                                If strTabPath = strTabTitle Then
                                    RemoveTab(nTabMainTabPageCount)
                                    Exit Do
                                End If
                            End If
                            nTabMainTabPageCount = nTabMainTabPageCount + 1
                        Loop
                    Else
                        bCanDelete = False
                    End If
                End If
            End If
            ' The node leaves the tree only after the reference check and the confirmation both
            ' pass. No RefreshProject is called here.
            If bCanDelete = True Then
                tvwProjectExplorer.SelectedNode.Remove()
                DisplayMessage("Done", MessageType.None)
            End If

        Catch ex As Exception
            ' Reports the stack trace; deletes that ran before the failure are kept.
            DisplayMessage("Exception occured while deleting table : " + ex.StackTrace, MessageType.ErrorMessage)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Rename from this menu reuses the context-menu handler, passing the same sender and e.
    ''' </summary>
    Private Sub RenameTable_Click(sender As System.Object, e As System.EventArgs) Handles RenameTable.Click
        cmsPERename_Click(sender, e)
    End Sub

    Private Sub RefreshProjectToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RefreshProjectToolStripMenuItem.Click
        ' The selected node is saved so it can be selected again after the refresh.
        Dim oSelectedNode As TreeNode = Nothing
        If tvwProjectExplorer.SelectedNode IsNot Nothing Then
            oSelectedNode = tvwProjectExplorer.SelectedNode
        End If
        RefreshProject()

        ' Logs are reloaded after the project tree.
        RefreshLogs()
        If oSelectedNode IsNot Nothing Then
            tvwProjectExplorer.SelectedNode = oSelectedNode
        Else
            ' With no saved selection, the first child of the first root is expanded. This throws
            ' if the tree is empty, and no Try covers it.
            tvwProjectExplorer.Nodes(0).Nodes(0).Expand()
        End If

    End Sub

    ''' <summary>
    ''' Enables Project menu items by the type of the first control on the selected tab, matched by
    ''' plain type name without namespace. With no tabs, ObjectSpySC keeps its previous Enabled
    ''' state.
    ''' </summary>
    Private Sub ProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectToolStripMenuItem.Click
        If tabMain.TabPages.Count > 0 Then
            ' Controls(0) assumes the selected tab hosts at least one control; the first one
            ' decides which items are enabled.
            Dim strCntrlType As Type = tabMain.TabPages(tabMain.SelectedIndex).Controls(0).GetType()
            If strCntrlType.Name = "ucStepTable" Then
                ImportStepDescription.Enabled = True
            Else
                ImportStepDescription.Enabled = False
            End If
            If strCntrlType.Name = "ucObjectMap" Then
                ObjectSpySC.Enabled = True
            Else
                ObjectSpySC.Enabled = False
            End If
            If strCntrlType.Name = "ucTestData" Then
                ImportTestData.Enabled = True
            Else
                ImportTestData.Enabled = False
            End If
        Else
            ImportTestData.Enabled = False
            ImportStepDescription.Enabled = False
        End If
    End Sub
End Class
#End Region
