Imports SpiralLibrary
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Threading

Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The "below selected row" context-menu entry. InsertRow does the work with the position
    ''' "Below".
    ''' </summary>
    Private Sub cmsBelowSelectedRow_Click(sender As Object, e As EventArgs) Handles cmsBelowSelectedRow.Click
        InsertRow("Below")
    End Sub

    ''' <summary>
    ''' Only step, suite and batch (cycle driver) tables support commenting. On a test data or
    ''' object map tab this does nothing.
    ''' </summary>
    Private Sub cmsCommentRows_Click(sender As Object, e As EventArgs) Handles cmsCommentRows.Click
        Dim objControl As Type
        objControl = tabMain.TabPages(tabMain.SelectedIndex).Controls(0).GetType
        If objControl.Name = "ucStepTable" Then
            ' The Control is converted to the table type without a cast. The type-name check just
            ' above is what makes this conversion succeed.
            Dim objStepTable As ucStepTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
            objStepTable.CommentSelectedRows()
        ElseIf objControl.Name = "ucSuiteTable" Then
            Dim objSuiteTable As ucSuiteTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
            objSuiteTable.CommentSelectedRows()
        ElseIf objControl.Name = "ucCycleDriverTable" Then
            Dim objCycleDriverTable As ucCycleDriverTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
            objCycleDriverTable.CommentSelectedRows()
        End If
    End Sub

    ''' <summary>
    ''' Works like cmsCommentRows_Click, with the same three table kinds, but removes the comment
    ''' mark instead.
    ''' </summary>
    Private Sub cmsUnCommentRows_Click(sender As Object, e As EventArgs) Handles cmsUnCommentRows.Click
        Dim objControl As Type
        objControl = tabMain.TabPages(tabMain.SelectedIndex).Controls(0).GetType
        If objControl.Name = "ucStepTable" Then
            Dim objStepTable As ucStepTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
            objStepTable.UnCommentSelectedRows()
        ElseIf objControl.Name = "ucSuiteTable" Then
            Dim objSuiteTable As ucSuiteTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
            objSuiteTable.UnCommentSelectedRows()
        ElseIf objControl.Name = "ucCycleDriverTable" Then
            Dim objCycleDriverTable As ucCycleDriverTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
            objCycleDriverTable.UnCommentSelectedRows()
        End If
    End Sub

    ''' <summary>
    ''' Shares DeleteSelectedRows with the main Delete Rows button, so both dispatch on table kind
    ''' the same way.
    ''' </summary>
    Private Sub cmsDeleteRows_Click(sender As Object, e As EventArgs) Handles cmsDeleteRows.Click
        DeleteSelectedRows()
    End Sub

    ''' <summary>
    ''' The selected tab's text, which OpenTable and OpenLogs build as "Kind\name", is passed to
    ''' RefreshTable as the table's identity.
    ''' </summary>
    Private Sub cmsRefresh_Click(sender As Object, e As EventArgs) Handles cmsRefresh.Click
        Dim strTabText As String = tabMain.SelectedTab.Text
        RefreshTable(strTabText)
    End Sub
    ''' <summary>
    ''' Runs each time the tab context menu opens. It decides which entries are enabled or visible
    ''' for the kind of table on the selected tab.
    ''' </summary>
    Private Sub cmsMainTab_Opening(sender As Object, e As CancelEventArgs) Handles cmsMainTab.Opening
        'Show paste only if the same type of row is copied
        If Not String.IsNullOrEmpty(rowCollectionType) AndAlso tabMain.TabPages.Count > 0 Then
            Dim objControl As Type
            objControl = tabMain.TabPages(tabMain.SelectedIndex).Controls(0).GetType
            If rowCollectionType = objControl.Name Then
                cmsPasteRows.Enabled = True
            Else
                cmsPasteRows.Enabled = False
            End If
        Else
            cmsPasteRows.Enabled = False
        End If
        ' Comment entries appear for step, suite and batch tables, the column tools appear for
        ' test data, and the rename entry appears only for object maps.
        If tabMain.TabPages.Count > 0 Then
            Dim objControl As Type
            objControl = tabMain.TabPages(tabMain.SelectedIndex).Controls(0).GetType
            If objControl.Name = "ucStepTable" Then
                Dim objStepTable As ucStepTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
                ' Inserting below is disabled when the current row is the table's last row.
                cmsBelowSelectedRow.Enabled = Not objStepTable.IsLastRow
                EditObjectName.Visible = False
                AddRemoveColumns.Visible = False
                CopyColumnHeader.Visible = False
                cmsCommentRows.Visible = True
                cmsUnCommentRows.Visible = True
            ElseIf objControl.Name = "ucSuiteTable" Then
                Dim objSuiteTable As ucSuiteTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
                cmsBelowSelectedRow.Enabled = Not objSuiteTable.IsLastRow
                AddRemoveColumns.Visible = False
                EditObjectName.Visible = False
                CopyColumnHeader.Visible = False
                cmsCommentRows.Visible = True
                cmsUnCommentRows.Visible = True
            ElseIf objControl.Name = "ucCycleDriverTable" Then
                Dim objCycleDriverTable As ucCycleDriverTable = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
                cmsBelowSelectedRow.Enabled = Not objCycleDriverTable.IsLastRow
                AddRemoveColumns.Visible = False
                EditObjectName.Visible = False
                CopyColumnHeader.Visible = False
                cmsCommentRows.Visible = True
                cmsUnCommentRows.Visible = True
            ElseIf objControl.Name = "ucTestData" Then
                Dim objucTestData As ucTestData = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
                cmsBelowSelectedRow.Enabled = Not objucTestData.IsLastRow
                AddRemoveColumns.Visible = True
                CopyColumnHeader.Visible = True
                EditObjectName.Visible = False
                cmsCommentRows.Visible = False
                cmsUnCommentRows.Visible = False
            ElseIf objControl.Name = "ucObjectMap" Then
                ' This branch leaves cmsBelowSelectedRow as it is, so its Enabled state carries
                ' over from the last time the menu opened on another table.
                Dim objucObjectMap As ucObjectMap = tabMain.TabPages(tabMain.SelectedIndex).Controls.Item(0)
                AddRemoveColumns.Visible = False
                CopyColumnHeader.Visible = False
                cmsCommentRows.Visible = False
                cmsUnCommentRows.Visible = False
                Dim rowCount As Integer
                ' Only the selected rows are counted. With none selected, or with several, the
                ' rename entry is hidden.
                rowCount = objucObjectMap.dgvObjectMapTable.Rows.GetRowCount(DataGridViewElementStates.Selected)
                If rowCount = 1 Then
                    Dim row As DataGridViewRow = objucObjectMap.dgvObjectMapTable.SelectedRows(0)
                    ' The first cell of the single selected row is kept in sObjectRename as the
                    ' object name that a rename starts from.
                    sObjectRename = row.Cells(0).Value.ToString
                    EditObjectName.Visible = True
                Else
                    EditObjectName.Visible = False
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' The depth of a log tree node decides what it opens. Level 3 opens a batch (cycle) log and
    ''' lists its batches. Level 4 opens a suite log and lists its scripts. Level 5 opens a step
    ''' log.
    ''' </summary>
    Private Sub tvwLogExplorer_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvwLogExplorer.NodeMouseDoubleClick
        If e.Button = MouseButtons.Left Then
            Dim dbRead As DataSet
            Dim sQuery
            If tvwLogExplorer.SelectedNode.Level = 3 Then
                OpenLogs(tvwLogExplorer.SelectedNode.Text, TableType.CycleLog, tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Text, tvwLogExplorer.SelectedNode.Parent.Parent.Text)
                Dim TestSet As String = tvwLogExplorer.SelectedNode.Text
                Dim Month As String = tvwLogExplorer.SelectedNode.Parent.Text
                ' Only the month is padded to two digits. Month "7", parent "5" and top node "Y"
                ' give "07/5/Y".
                If Month.Length = 1 Then
                    Month = "0" + Month
                End If
                Dim strDate As String = Month + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Text + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Text
                ' The test set is looked up by the node's own text and the date rebuilt from its
                ' three ancestors.
                Dim TestSetID As Integer = objUTAF.getTestSetID(TestSet, strDate)
                sQuery = "SELECT * FROM batchresults where (TestSetID=" + TestSetID.ToString + " and ProjectID=" + GlobalVariables.ProjectID.ToString + ")"
                dbRead = objUTAF.Import(sQuery)
                If dbRead.Tables(0).Rows.Count <> 0 Then
                    For iRowCounter1 As Integer = 0 To dbRead.Tables(0).Rows.Count - 1
                        ' Find searches direct children only, by Name. A batch already listed is
                        ' skipped, so double-clicking again does not add duplicates. The batch
                        ' name comes from the third column of batchresults.
                        If tvwLogExplorer.SelectedNode.Nodes.Find(dbRead.Tables(0).Rows(iRowCounter1)(2).ToString, False).Length = 0 Then
                            Dim subNode As TreeNode = New TreeNode(dbRead.Tables(0).Rows(iRowCounter1)(2).ToString)
                            subNode.Name = dbRead.Tables(0).Rows(iRowCounter1)(2).ToString
                            subNode.ImageIndex = 1
                            subNode.SelectedImageIndex = 1
                            tvwLogExplorer.SelectedNode.Nodes.Add(subNode)

                        End If
                    Next
                End If
            ElseIf tvwLogExplorer.SelectedNode.Level = 4 Then
                ' The node's parent here is the test set, so every part of the date is read one
                ' level higher than in the level 3 branch.
                OpenLogs(tvwLogExplorer.SelectedNode.Text, TableType.SuiteLog, tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Text, tvwLogExplorer.SelectedNode.Parent.Parent.Text)

                Dim TestSet As String = tvwLogExplorer.SelectedNode.Parent.Text
                Dim Month As String = tvwLogExplorer.SelectedNode.Parent.Parent.Text
                If Month.Length = 1 Then
                    Month = "0" + Month
                End If
                Dim strDate As String = Month + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Text + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Parent.Text
                Dim TestSetID As Integer = objUTAF.getTestSetID(TestSet, strDate)

                Dim BatchName As String = tvwLogExplorer.SelectedNode.Text
                ' The batch's row ID within its test set selects the script results. The script
                ' names come from the fourth column of testscriptresults.
                Dim iBatchTestSetID As Integer = objUTAF.getBatchTestSetID(BatchName, TestSetID)
                sQuery = "SELECT * FROM testscriptresults where (BatchID=" + iBatchTestSetID.ToString + ")"
                dbRead = objUTAF.Import(sQuery)
                If dbRead.Tables(0).Rows.Count <> 0 Then
                    For iRowCounter2 As Integer = 0 To dbRead.Tables(0).Rows.Count - 1
                        If tvwLogExplorer.SelectedNode.Nodes.Find(dbRead.Tables(0).Rows(iRowCounter2)(3).ToString, False).Length = 0 Then
                            Dim subNode As TreeNode = New TreeNode(dbRead.Tables(0).Rows(iRowCounter2)(3).ToString)
                            subNode.Name = dbRead.Tables(0).Rows(iRowCounter2)(3).ToString
                            subNode.ImageIndex = 1
                            subNode.SelectedImageIndex = 1
                            tvwLogExplorer.SelectedNode.Nodes.Add(subNode)
                        End If
                    Next
                End If

            ElseIf tvwLogExplorer.SelectedNode.Level = 5 Then
                ' Step logs are leaves, so nothing is added under the node.
                OpenLogs(tvwLogExplorer.SelectedNode.Text, TableType.StepLog, tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Text, tvwLogExplorer.SelectedNode.Parent.Parent.Text)
            End If
        End If
    End Sub

    'SPIRALTEST-192 - Check the current application version with published version
    Private Sub CheckApplicationVersion(sender As Object, e As EventArgs)
        ' Compares the running assembly's file version with the version stored in the masterkey
        ' table. When they differ, the updater is copied next to the application and, once the
        ' user agrees, started while the window closes. It is called at the end of startup.
        Try
            'get the file version of the running assembly
            Dim executingAssembly As Assembly = Assembly.GetExecutingAssembly()
            Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(executingAssembly.Location)
            Dim CurrentVersion As String = versionInfo.FileVersion

            'read the properties version information
            Dim LatestVersion As String
            Dim dsMasterKeys As New DataSet
            Dim iCount As Integer
            Dim objSpiralDB As New SpiralDatabase
            Dim bConnectionStatus As Boolean
            Dim MajorVersion As String = ""
            Dim MinorVersion As String = ""
            Dim BuildVersion As String = ""
            Dim RevisionVersion As String = ""

            ' If the connection fails, the whole check is skipped without a message.
            bConnectionStatus = objSpiralDB.ConnectDB("dbserver.example", "SpiralTest", "", "")
            If bConnectionStatus = True Then
                Dim UpdaterFileName = "SpiralTestUpdater.exe"
                Dim InstallationFolder As String = "H:\QA Testing\Central Test Support\Spiral_Test2.0\SpiralTest"
                Dim UpdaterActualPath As String = ""
                Dim strSQL = "SELECT KeyName, KeyValue FROM masterkey WHERE KeyName IN ('InstallationFolder','AppMajorVersion','AppMinorVersion','AppBuildVersion','AppRevisionVersion','UpaterExePath')"
                dsMasterKeys = objSpiralDB.Import(strSQL)

                ' Rows are matched by KeyName, and keys that are not listed are ignored. A missing
                ' key leaves its part empty, so LatestVersion gets empty parts between the dots.
                For iCount = 0 To dsMasterKeys.Tables(0).Rows.Count() - 1
                    If dsMasterKeys.Tables(0).Rows(iCount).Item("KeyName").ToString = "InstallationFolder" Then
                        InstallationFolder = dsMasterKeys.Tables(0).Rows(iCount).Item("KeyValue").ToString
                    ElseIf dsMasterKeys.Tables(0).Rows(iCount).Item("KeyName").ToString = "AppMajorVersion" Then
                        MajorVersion = dsMasterKeys.Tables(0).Rows(iCount).Item("KeyValue").ToString
                    ElseIf dsMasterKeys.Tables(0).Rows(iCount).Item("KeyName").ToString = "AppMinorVersion" Then
                        MinorVersion = dsMasterKeys.Tables(0).Rows(iCount).Item("KeyValue").ToString
                    ElseIf dsMasterKeys.Tables(0).Rows(iCount).Item("KeyName").ToString = "AppBuildVersion" Then
                        BuildVersion = dsMasterKeys.Tables(0).Rows(iCount).Item("KeyValue").ToString
                    ElseIf dsMasterKeys.Tables(0).Rows(iCount).Item("KeyName").ToString = "AppRevisionVersion" Then
                        RevisionVersion = dsMasterKeys.Tables(0).Rows(iCount).Item("KeyValue").ToString
                    ElseIf dsMasterKeys.Tables(0).Rows(iCount).Item("KeyName").ToString = "UpaterExePath" Then
                        UpdaterActualPath = dsMasterKeys.Tables(0).Rows(iCount).Item("KeyValue").ToString
                    End If
                Next
                ' The check is plain string equality. Any difference counts as an update, whether
                ' the stored version is older or newer.
                LatestVersion = MajorVersion + "." + MinorVersion + "." + BuildVersion + "." + RevisionVersion
                'release is available
                If LatestVersion = CurrentVersion Then
                    'The versions are same do nothing
                Else
                    'The versions are different show the latest version file path
                    Dim CurrentProjectDirectory As String = Application.StartupPath.ToString()
                    'If InstallationFolder Is same as Application.StartupPath
                    If InstallationFolder = CurrentProjectDirectory Then
                        ' Running from the installation folder itself is never treated as needing
                        ' an update.
                        Return
                        'If InstallationFolder does not found
                    ElseIf Not Directory.Exists(InstallationFolder) Then
                        ' An installation folder that is missing or unreachable gets a message,
                        ' and the update is abandoned.
                        MessageBox.Show("You don't have access to folder " + InstallationFolder + "." + vbCrLf + vbCrLf +
                                        "Please get access to above folder to get auto update.",
                                            "Error", MessageBoxButtons.OK)

                        Return
                    End If

                    Dim SourcePath As String
                    ' The updater's source folder comes from the UpaterExePath key. If that key is
                    ' absent, UpdaterActualPath stays empty and only the file name is used.
                    SourcePath = System.IO.Path.Combine(UpdaterActualPath, UpdaterFileName)
                    Dim DestinationPath As String
                    DestinationPath = System.IO.Path.Combine(CurrentProjectDirectory, UpdaterFileName)
                    ' The updater is copied into the startup folder before the user is asked, and
                    ' it overwrites any earlier copy there.
                    System.IO.File.Copy(SourcePath, DestinationPath, True)

                    ' A short yield and pause come between the copy and the prompt, and again
                    ' between starting the updater and closing the window.
                    Thread.Yield()
                    Thread.Sleep(100)

                    Dim DoYouWantImport As DialogResult = MessageBox.Show("Your local SpiralTest version is " + CurrentVersion + " and latest version is " + LatestVersion + "." + vbCrLf + "Press OK to download the latest files from server." + vbCrLf + vbCrLf + "Caution: Press OK will close the application and downloan the latest application files.", "SpiralTest Version", MessageBoxButtons.OKCancel)
                    'See if the user wants to download
                    If DoYouWantImport = DialogResult.OK Then
                        'Close all open projects and tabs
                        CloseProjectToolStripMenuItem_Click(sender, e)
                        ' The updater starts and the window closes only if closing the project
                        ' removed every tab. If a tab stays open, the update is silently dropped.
                        If tabMain.TabPages.Count = 0 Then
                            Process.Start(DestinationPath)
                            Thread.Yield()
                            Thread.Sleep(100)

                            Me.Close()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure in the check, such as a failed copy or query, is only shown in a box,
            ' and startup goes on.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    'SPIRALTEST-335 - Disabling delete for folders in log explorer for Root node
    Private Sub cmsLogExplorer_Opening(sender As Object, e As CancelEventArgs) Handles cmsLogExplorer.Opening
        Try
            ' With no node or the root selected, the menu is cancelled. Because of this,
            ' cmLogDelete never runs for level 0.
            If tvwLogExplorer.SelectedNode Is Nothing OrElse tvwLogExplorer.SelectedNode.Level = 0 Then
                cmsLogExplorer.Visible = False
                e.Cancel = True
            Else
                cmsLogExplorer.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Levels 1 and 2 delete whole folders under the project's Logs folder, and level 3 deletes a
    ''' single .xls file. The root text is not part of any path. A tree node is removed only after
    ''' its folder or file was deleted on disk. Other levels do nothing.
    ''' </summary>
    Private Sub cmLogDelete_Click(sender As Object, e As EventArgs) Handles cmLogDelete.Click
        Dim sFilePath As String = ""
        Dim stringDirectory As String = ""
        If tvwLogExplorer.SelectedNode.Level = 1 Then
            ' Only the level 1 branch hides the menu before asking for confirmation.
            cmsLogExplorer.Visible = False
            If MessageBox.Show("Are you sure you want to delete the entire folder?", "Confirm delete", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' A level 1 node maps to "Logs\<node>" and a level 2 node to
                ' "Logs\<parent>\<node>".
                stringDirectory = GlobalVariables.ProjectDirectory & "\Logs" & "\" & tvwLogExplorer.SelectedNode.Text
                If System.IO.Directory.Exists(stringDirectory) Then
                    ' Passing True deletes everything inside the folder as well.
                    System.IO.Directory.Delete(stringDirectory, True)
                    tvwLogExplorer.SelectedNode.Remove()
                Else
                    MessageBox.Show("Path " + stringDirectory + " " + "does not exist. Please refresh logs")
                End If
            End If
        ElseIf tvwLogExplorer.SelectedNode.Level = 2 Then
            If MessageBox.Show("Are you sure you want to delete the entire folder?", "Confirm delete", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                stringDirectory = GlobalVariables.ProjectDirectory & "\Logs" & "\" & tvwLogExplorer.SelectedNode.Parent.Text & "\" & tvwLogExplorer.SelectedNode.Text
                If System.IO.Directory.Exists(stringDirectory) Then
                    System.IO.Directory.Delete(stringDirectory, True)
                    tvwLogExplorer.SelectedNode.Remove()
                Else
                    MessageBox.Show("Path " + stringDirectory + " " + "does not exist. Please refresh logs")
                End If
            End If
        ElseIf tvwLogExplorer.SelectedNode.Level = 3 Then
            If MessageBox.Show("Are you sure you want to delete the log file?", "Confirm delete", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' A level 3 node maps to "Logs\<grandparent>\<parent>\<node>.xls".
                sFilePath = GlobalVariables.ProjectDirectory & "\Logs" & "\" & tvwLogExplorer.SelectedNode.Parent.Parent.Text & "\" & tvwLogExplorer.SelectedNode.Parent.Text & "\" & tvwLogExplorer.SelectedNode.Text & ".xls"
                If System.IO.File.Exists(sFilePath) Then
                    System.IO.File.Delete(sFilePath)
                    tvwLogExplorer.SelectedNode.Remove()
                Else
                    MessageBox.Show("Path " + sFilePath + " " + "does not exist. Please refresh logs")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds an open tab for the table or creates one and loads its control. Tab text has the form
    ''' "Kind\name". When refreshedTableType is set, a table that is already open is reloaded in
    ''' place instead of only being selected.
    ''' </summary>
    Public Sub OpenTable(ByVal strTableName As String, _
                         ByVal strTableType As TableType, _
                         ByVal strTestingTool As String, _
                         ByVal checkAccessInfo As Boolean)

        Dim strTabName As String = String.Empty
        Select Case strTableType
            Case TableType.CycleDriverTables
                strTabName = "BatchTab" & "\" & strTableName
            Case TableType.RecoveryTables
                strTabName = "RecoveryTab" & "\" & strTableName
            Case TableType.StepTables
                ' Only the first two backslash-separated parts are used. "Login\Enter\x" gives
                ' "ScriptComponent\Login\Enter". A name with no backslash raises
                ' IndexOutOfRangeException.
                strTabName = "ScriptComponent" & "\" & strTableName.Split("\")(0) & "\" & strTableName.Split("\")(1)
            Case TableType.SuiteTables
                strTabName = "ScriptTab" & "\" & strTableName
            Case TableType.TestData
                strTabName = "TestData" & "\" & strTableName
            Case TableType.ObjectMap
                strTabName = "ObjectMap" & "\" & strTableName
        End Select

        ' Recovery tables get a tab name but no control name. They never match an open tab, and no
        ' branch below loads them, so nothing opens for them.
        Dim bTableOpen As Boolean = False
        Dim sTableControlName As String = ""
        If strTableType = TableType.TestData Then
            sTableControlName = "ucTestData"
        ElseIf strTableType = TableType.StepTables Then
            sTableControlName = "ucStepTable"
        ElseIf strTableType = TableType.SuiteTables Then
            sTableControlName = "ucSuiteTable"
        ElseIf strTableType = TableType.CycleDriverTables Then
            sTableControlName = "ucCycleDriverTable"
        ElseIf strTableType = TableType.ObjectMap Then
            sTableControlName = "ucObjectMap"
        End If

        Dim j As Integer
        ' A tab counts as open only when both its text and its control's type name match.
        For i As Integer = 0 To tabMain.TabPages.Count - 1
            Dim objControl As Type
            objControl = tabMain.TabPages(i).Controls(0).GetType
            If tabMain.TabPages.Count > 0 Then
                If tabMain.TabPages(i).Text = strTabName And objControl.Name = sTableControlName Then
                    tabMain.SelectedTab = tabMain.TabPages(i)
                    bTableOpen = True
                    ' The index is kept only for a refresh, so the matching tab can be reloaded
                    ' below.
                    If refreshedTableType <> String.Empty Then
                        j = i
                    End If
                    Exit For
                End If
            End If
        Next

        If Not bTableOpen Then
            Select Case strTableType
                Case TableType.CycleDriverTables
                    ' Each branch calls AddNewTab and then loads the tab at the last index, so it
                    ' relies on AddNewTab appending the new page.
                    AddNewTab(strTabName)
                    LoadCycleDriverTable(tabMain.TabPages.Count - 1, strTableName, checkAccessInfo)
                Case TableType.ObjectMap
                    AddNewTab(strTabName)
                    LoadObjectMap(tabMain.TabPages.Count - 1, strTableName, strTestingTool)
                Case TableType.RecoveryTables
                Case TableType.StepTables
                    AddNewTab(strTabName)
                    LoadStepTable(tabMain.TabPages.Count - 1, strTableName, checkAccessInfo)
                Case TableType.SuiteTables
                    AddNewTab(strTabName)
                    LoadSuiteTable(tabMain.TabPages.Count - 1, strTableName, checkAccessInfo)
                Case TableType.TestData
                    AddNewTab(strTabName)
                    LoadTestData(tabMain.TabPages.Count - 1, strTableName, checkAccessInfo)
            End Select
        End If

        ' On refresh, the Load method clears the matched tab and adds a freshly populated control
        ' in its place.
        If bTableOpen And refreshedTableType <> String.Empty Then
            Select Case strTableType
                Case TableType.CycleDriverTables
                    LoadCycleDriverTable(j, strTableName, checkAccessInfo)
                Case TableType.ObjectMap
                    LoadObjectMap(j, strTableName, strTestingTool)
                Case TableType.RecoveryTables
                Case TableType.StepTables
                    LoadStepTable(j, strTableName, checkAccessInfo)
                Case TableType.SuiteTables
                    LoadSuiteTable(j, strTableName, checkAccessInfo)
                Case TableType.TestData
                    LoadTestData(j, strTableName, checkAccessInfo)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Each Load method first clears the page, so its new control is the only one. That keeps the
    ''' Controls(0) type checks used throughout the form working.
    ''' </summary>
    Private Sub LoadCycleDriverTable(ByVal tabPageIndex As Integer, _
                                     ByVal strTableName As String, _
                                     ByVal checkAccessInfo As Boolean)
        Dim ucCycleDriverTable As New ucCycleDriverTable
        ucCycleDriverTable.Visible = True
        ucCycleDriverTable.Dock = DockStyle.Fill
        tabMain.TabPages(tabPageIndex).Controls.Clear()
        tabMain.TabPages(tabPageIndex).Controls.Add(ucCycleDriverTable)
        ucCycleDriverTable.FileName = strTableName
        ' FileName is assigned before PopulateGridview is called, and the access flag is passed
        ' through unchanged.
        ucCycleDriverTable.PopulateGridview(checkAccessInfo)
    End Sub

    Private Sub LoadObjectMap(ByVal tabPageIndex As Integer, _
                              ByVal strTableName As String, _
                              ByVal strTestingTool As String)

        Dim ucObjectMap As New ucObjectMap
        ucObjectMap.Visible = True
        ucObjectMap.Dock = DockStyle.Fill
        tabMain.TabPages(tabPageIndex).Controls.Clear()
        tabMain.TabPages(tabPageIndex).Controls.Add(ucObjectMap)
        ucObjectMap.SheetName = strTableName
        ' The object map gets the testing tool as ObjectMapType, and its PopulateGridview takes no
        ' access flag.
        ucObjectMap.ObjectMapType = strTestingTool
        ucObjectMap.PopulateGridview()
    End Sub

    ''' <summary>
    ''' The body is empty, so recovery tables never receive a control.
    ''' </summary>
    Private Sub LoadRecoveryTable(ByVal tabPageIndex As Integer, _
                                  ByVal strTableName As String)

    End Sub

    Private Sub LoadStepTable(ByVal tabPageIndex As Integer, _
                              ByVal strTableName As String, _
                              ByVal checkAccessInfo As Boolean)
        Dim ucStepTable As New ucStepTable
        ucStepTable.Visible = True
        ucStepTable.Dock = DockStyle.Fill
        tabMain.TabPages(tabPageIndex).Controls.Clear()
        tabMain.TabPages(tabPageIndex).Controls.Add(ucStepTable)
        ucStepTable.FileName = strTableName
        ucStepTable.PopulateGridview(checkAccessInfo)
    End Sub

    Private Sub LoadSuiteTable(ByVal tabPageIndex As Integer, _
                               ByVal strTableName As String, _
                               ByVal checkAccessInfo As Boolean)
        Dim ucSuiteTable As New ucSuiteTable
        ucSuiteTable.Visible = True
        ucSuiteTable.Dock = DockStyle.Fill
        tabMain.TabPages(tabPageIndex).Controls.Clear()
        tabMain.TabPages(tabPageIndex).Controls.Add(ucSuiteTable)
        ucSuiteTable.FileName = strTableName
        ucSuiteTable.PopulateGridview(checkAccessInfo)
    End Sub

    Private Sub LoadTestData(ByVal tabPageIndex As Integer, _
                             ByVal strTableName As String, _
                             ByVal checkAccessInfo As Boolean)
        Dim ucTestData As New ucTestData
        ucTestData.Visible = True
        ucTestData.Dock = DockStyle.Fill
        tabMain.TabPages(tabPageIndex).Controls.Clear()
        tabMain.TabPages(tabPageIndex).Controls.Add(ucTestData)
        ucTestData.FileName = strTableName
        ucTestData.PopulateGridview(checkAccessInfo)
    End Sub

    ''' <summary>
    ''' Opens a log tab or selects one that is already open. Unlike OpenTable, a match is made on
    ''' tab text alone. The date passed to each log control is rebuilt from the log tree's selected
    ''' node, so that node must be the one for strTableName.
    ''' </summary>
    Public Sub OpenLogs(ByVal strTableName As String, _
                        ByVal strTableType As TableType, _
                        ByVal strLogName As String, _
                        ByVal strMachineName As String)

        Dim strTabName As String = String.Empty
        Select Case strTableType
            Case TableType.LogGraph
                strTabName = "LogGraph" & "\" & strTableName
            Case TableType.CycleLog
                strTabName = "CycleLog" & "\" & strLogName & "\" & strTableName
            Case TableType.StepLog
                strTabName = "StepLog" & "\" & strLogName & "\" & strTableName
            Case TableType.SuiteLog
                strTabName = "SuiteLog" & "\" & strLogName & "\" & strTableName
        End Select

        ' The tab text includes strLogName, so the same log name under different ancestors opens
        ' separate tabs.
        Dim bTableOpen As Boolean = False
        For i As Integer = 0 To tabMain.TabPages.Count - 1
            If tabMain.TabPages.Count > 0 Then
                If tabMain.TabPages(i).Text = strTabName Then
                    tabMain.SelectedTab = tabMain.TabPages(i)
                    bTableOpen = True
                    Exit For
                End If
            End If
        Next

        If Not bTableOpen Then
            Select Case strTableType
                Case TableType.StepLog
                    AddNewTab(strTabName)
                    Dim ucStepLog As New ucStepLog
                    ucStepLog.Visible = True
                    ucStepLog.Dock = DockStyle.Fill
                    tabMain.TabPages(tabMain.TabPages.Count - 1).Controls.Add(ucStepLog)
                    ucStepLog.FileName = strTableName
                    ucStepLog.LogName = strLogName
                    ucStepLog.MachineName = strMachineName
                    ' A step log node is one level deeper than a suite log node, so the month is
                    ' its great-grandparent and the date parts come from the two nodes above that.
                    Dim Month As String = tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Text
                    If Month.Length = 1 Then
                        Month = "0" + Month
                    End If
                    Dim strDate As String = Month + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Parent.Text + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Parent.Parent.Text

                    ' The node, its parent and its grandparent are passed as the script, batch and
                    ' test set texts, together with the rebuilt date.
                    ucStepLog.PopulateGridview(tvwLogExplorer.SelectedNode.Text, tvwLogExplorer.SelectedNode.Parent.Text, tvwLogExplorer.SelectedNode.Parent.Parent.Text, strDate)
                Case TableType.SuiteLog
                    AddNewTab(strTabName)
                    Dim ucSuiteLog As New ucSuiteLog
                    ucSuiteLog.Visible = True
                    ucSuiteLog.Dock = DockStyle.Fill
                    tabMain.TabPages(tabMain.TabPages.Count - 1).Controls.Add(ucSuiteLog)
                    ucSuiteLog.FileName = strTableName
                    ucSuiteLog.LogName = strLogName
                    ucSuiteLog.MachineName = strMachineName
                    ' The same padding and date order are used as in
                    ' tvwLogExplorer_NodeMouseDoubleClick for level 4 nodes.
                    Dim Month As String = tvwLogExplorer.SelectedNode.Parent.Parent.Text
                    If Month.Length = 1 Then
                        Month = "0" + Month
                    End If
                    Dim strDate As String = Month + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Text + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Parent.Text

                    ucSuiteLog.PopulateGridview(strTableName, tvwLogExplorer.SelectedNode.Parent.Text, strDate)
                Case TableType.CycleLog
                    AddNewTab(strTabName)
                    Dim ucCycleLog As New ucCycleLog
                    ucCycleLog.Visible = True
                    ucCycleLog.Dock = DockStyle.Fill
                    tabMain.TabPages(tabMain.TabPages.Count - 1).Controls.Add(ucCycleLog)
                    ucCycleLog.FileName = strTableName
                    ucCycleLog.LogName = strLogName
                    ucCycleLog.MachineName = strMachineName
                    ' A cycle log node is at level 3, so the month is its parent, matching the
                    ' level 3 branch of the double-click handler.
                    Dim Month As String = tvwLogExplorer.SelectedNode.Parent.Text
                    If Month.Length = 1 Then
                        Month = "0" + Month
                    End If
                    Dim strDate As String = Month + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Text + "/" + tvwLogExplorer.SelectedNode.Parent.Parent.Parent.Text

                    ucCycleLog.PopulateGridview(strTableName, strDate)
                Case TableType.LogGraph
                    AddNewTab(strTabName)
                    Dim ucGraph As New ucGraph
                    ucGraph.Visible = True
                    ucGraph.Dock = DockStyle.Fill
                    tabMain.TabPages(tabMain.TabPages.Count - 1).Controls.Add(ucGraph)
                    ucGraph.FileName = strTableName
                    ucGraph.LogName = strLogName

                    ' The graph reads results by table name alone and takes no date from the tree.
                    ucGraph.GetResults(strTableName)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps the tables that refer to a renamed or deleted table right. A delete is refused
    ''' (CanReflectChange False) while a table of the project refers to it; a renamed test script
    ''' is renamed in the batch scripts that run it (the rename handler rewrites the other kinds).
    ''' </summary>
    Private Sub ReflectNewTableName(ByVal renamedTableType As String, _
                                    ByVal OldValue As String, _
                                    ByVal NewValue As String, _
                                    ByVal IsTableDeleted As Boolean)
        Try
            Dim strReferences As String = String.Empty
            Select Case renamedTableType
                Case TableType.StepTables.ToString
                    ' @p2 is the component group, taken from the selected explorer node's parent.
                    ' All three values are always passed, and queries that do not name @p2 simply
                    ' leave it unused.
                    strReferences = "scriptsteps WHERE StepName=@p0 AND ComponentGroupName=@p2"
                Case TableType.SuiteTables.ToString
                    strReferences = "batchscriptsteps WHERE SuiteTableName=@p0"
                Case TableType.TestData.ToString
                    strReferences = "scriptsteps WHERE Aruguments=@p0"
                Case TableType.ObjectMap.ToString
                    strReferences = "componentsteps WHERE BrowserPage=@p0"
            End Select
            ' Table kinds that are not listed above change nothing, and CanReflectChange keeps its
            ' earlier value.
            If strReferences = String.Empty Then Exit Sub
            If IsTableDeleted Then
                ' Each reference clause ends in a WHERE condition, so the ProjectID filter can be
                ' added with AND. The delete is allowed only when the count is zero.
                CanReflectChange = objUTAF.Import("SELECT COUNT(*) FROM " & strReferences & " AND ProjectID=@p1", OldValue, GlobalVariables.ProjectID, tvwProjectExplorer.SelectedNode.Parent.Text).Tables(0).Rows(0)(0) = 0
            ElseIf renamedTableType = TableType.SuiteTables.ToString Then
                ' Only a renamed suite table is rewritten here. Renames of the other kinds change
                ' nothing in this method.
                objUTAF.ExecuteSQLQuery("UPDATE batchscriptsteps SET SuiteTableName=@p2 WHERE SuiteTableName=@p0 AND ProjectID=@p1", OldValue, GlobalVariables.ProjectID, NewValue)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
