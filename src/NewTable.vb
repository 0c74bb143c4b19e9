' Lets the user create one of five kinds of project table: pick a kind from an icon list, type a
' name, and file it under the folder selected in the main window's project tree. On load the
' dialog preselects the kind that matches the selected tree node and remembers that node's folder
' name. Choosing a kind switches the column inputs and enables OK. OK checks that the selected
' node's parent is the matching category, gets the folder's path ID from the shared database
' object, inserts the record, refreshes the project, opens the new table and selects its tree
' node. Test Data tables also get one column row per entry in a semicolon-separated list.
Imports SpiralLibrary

Public Class NewTable
    ''' <summary>
    ''' Set only by the Test Data branch of OK; the two blank-sheet exporters use it as their target
    ''' file name.
    ''' </summary>
    Dim strNewFileName As String
    ''' <summary>
    ''' Filled on load only when the selected node sits below a category node; used as a path prefix
    ''' when opening Test Script Component and Object Map tables.
    ''' </summary>
    Dim strFolderName As String
    Dim strProjectDirectory As String
    ''' <summary>
    ''' One database instance per dialog, shared by every lookup and insert below.
    ''' </summary>
    Dim objUTAFDatabase As SpiralDatabase = New SpiralDatabase()


    Public Sub New(ProjectDirectory As String)
        InitializeComponent()
        strProjectDirectory = ProjectDirectory
        ' Centres the form horizontally and raises it above centre, e.g. a 1920x1080 working area
        ' and a 600x400 form give x = 660 and y = 540 - 300 = 240.
        Me.SetBounds((Screen.GetWorkingArea(Me).Width - Me.Width) / 2, Screen.GetWorkingArea(Me).Height / 2 - 0.75 * Me.Height, Me.Width, Me.Height)
    End Sub

    Private Sub frmNewTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        listMenu.View = View.LargeIcon
        listMenu.LargeImageList = imgTableTypes

        Dim listItem1 As New ListViewItem("Objects Page")
        listItem1.ImageIndex = 0
        Dim listItem2 As New ListViewItem("Test Data")
        listItem2.ImageIndex = 1
        Dim listItem3 As New ListViewItem("Test Script Component")
        listItem3.ImageIndex = 2
        Dim listItem4 As New ListViewItem("Test Script")
        listItem4.ImageIndex = 3
        Dim listItem5 As New ListViewItem("Batch Script")
        listItem5.ImageIndex = 4


        ' Array order fixes the indices used later: 0 Objects Page through 4 Batch Script,
        ' matching the image indices and the order of category nodes under Nodes(0).Nodes(0) of
        ' the project tree.
        Dim listItems As ListViewItem() = New ListViewItem(4) {listItem1, listItem2, listItem3, listItem4, listItem5}

        listMenu.Items.AddRange(listItems)
        Try
            ' Or evaluates both sides, so with no node selected the Level read throws and the
            ' empty Catch ends the method, leaving nothing preselected, just as the Return does
            ' for nodes above level 2.
            If SpiralParent.tvwProjectExplorer.SelectedNode Is Nothing Or SpiralParent.tvwProjectExplorer.SelectedNode.Level < 2 Then
                Return
            End If
            Dim strTableType As String = ""
            ' A level-2 node is the category itself; a deeper node is taken as a folder, whose
            ' parent gives the category.
            If SpiralParent.tvwProjectExplorer.SelectedNode.Level = 2 Then
                strTableType = SpiralParent.tvwProjectExplorer.SelectedNode.Text
            Else
                strTableType = SpiralParent.tvwProjectExplorer.SelectedNode.Parent.Text
                strFolderName = SpiralParent.tvwProjectExplorer.SelectedNode.Text
            End If

            ' Upper-casing makes the match case-insensitive; tree categories are plural ("TEST
            ' SCRIPTS") while list items are singular, hence the differing literals.
            strTableType = strTableType.ToUpper()

            ' Setting Selected raises SelectedIndexChanged, which sets the description and enables
            ' OK just as a click would.
            If strTableType = "OBJECT MAP" Then
                listMenu.Items(0).Selected = True
            ElseIf strTableType = "TEST DATA" Then
                listMenu.Items(1).Selected = True
            ElseIf strTableType = "TEST SCRIPT COMPONENTS" Then
                listMenu.Items(2).Selected = True
            ElseIf strTableType = "TEST SCRIPTS" Then
                listMenu.Items(3).Selected = True
            ElseIf strTableType = "BATCH SCRIPTS" Then
                listMenu.Items(4).Selected = True
            End If
        Catch

        End Try
    End Sub

    Private Sub listMenu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listMenu.SelectedIndexChanged

        ' Column controls are reset on every change and re-enabled only for Test Data, the only
        ' kind that takes column names.
        lblColumns.Enabled = False
        txtColumns.Enabled = False
        btnCollection.Enabled = False
        ' Objects Page has no branch, so the description keeps whatever text it last had; an
        ' emptied selection changes only the column controls.
        If listMenu.SelectedItems.Count > 0 Then
            If listMenu.SelectedItems.Item(0).Text.ToUpper = "TEST DATA" Then
                lblDescription.Text = "One liner for test data"
                lblColumns.Enabled = True
                txtColumns.Enabled = True
                btnCollection.Enabled = True
            ElseIf listMenu.SelectedItems.Item(0).Text.ToUpper = "TEST SCRIPT COMPONENT" Then
                lblDescription.Text = "One liner for step table"
            ElseIf listMenu.SelectedItems.Item(0).Text.ToUpper = "TEST SCRIPT" Then
                lblDescription.Text = "One liner for suite table"
            ElseIf listMenu.SelectedItems.Item(0).Text.ToUpper = "BATCH SCRIPT" Then
                lblDescription.Text = "One liner for cycle driver table"
            End If
            btnOK.Enabled = True
            Return
        End If

    End Sub

    ''' <summary>
    ''' Each branch acts only when the selected tree node's parent text matches the category
    ''' exactly, case included. Otherwise, or with no node selected, the click does nothing and the
    ''' dialog stays open.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Both checks are plain property reads, so evaluating both sides with Or cannot throw;
        ' either an empty name or no chosen kind shows the prompt.
        If String.IsNullOrEmpty(txtTableName.Text) Or listMenu.SelectedItems.Count = 0 Then
            MessageBox.Show("Please Slelect a table template and enter a table name")
        Else
            If listMenu.SelectedItems(0).Text.ToUpper() = "TEST DATA" Then
                If SpiralParent.tvwProjectExplorer.SelectedNode?.Parent?.Text = "Test Data" Then
                    ' The folder node's text plus a kind key ("TestData" here, "ScriptComponent",
                    ' "Script", "Batch" or "ObjectMap" in the other branches) selects the path ID
                    ' stored with the new record.
                    Dim iTestComponentPathID As Integer = Convert.ToInt32(objUTAFDatabase.getPathID(SpiralParent.tvwProjectExplorer.SelectedNode.Text, "TestData"))

                    strNewFileName = txtTableName.Text
                    ' Must come before RefreshProject so the rebuilt tree already contains the
                    ' name that Find looks for below.
                    CreateBlankTestData(iTestComponentPathID)

                    GlobalFunctions.RefreshProject()
                    SpiralParent.OpenTable(txtTableName.Text, TableType.TestData, "", False)
                    Me.Close()

                    Dim strPageName As String = txtTableName.Text
                    ' Find with True searches every descendant of the Test Data category (index
                    ' 1), and the first match becomes the selected node.
                    Dim aTreeNodes() As TreeNode = SpiralParent.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(1).Nodes.Find(strPageName, True)

                    SpiralParent.tvwProjectExplorer.SelectedNode = aTreeNodes(0)

                End If
            ElseIf listMenu.SelectedItems(0).Text.ToUpper() = "TEST SCRIPT COMPONENT" Then
                If SpiralParent.tvwProjectExplorer.SelectedNode?.Parent?.Text = "Test Script Components" Then
                    Dim iTestComponentPathID As Integer = Convert.ToInt32(objUTAFDatabase.getPathID(SpiralParent.tvwProjectExplorer.SelectedNode.Text, "ScriptComponent"))
                    objUTAFDatabase.AddTestScriptComponent(txtTableName.Text, iTestComponentPathID)

                    GlobalFunctions.RefreshProject()

                    ' Index 2 is the Test Script Components category; it is expanded before the
                    ' table opens.
                    SpiralParent.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(2).Expand()
                    SpiralParent.OpenTable(strFolderName & "\" & txtTableName.Text, TableType.StepTables, "", False)

                    Me.Close()

                    Dim strPageName As String = txtTableName.Text
                    Dim aTreeNodes() As TreeNode = SpiralParent.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(2).Nodes.Find(strPageName, True)

                    SpiralParent.tvwProjectExplorer.SelectedNode = aTreeNodes(0)

                End If
            ElseIf listMenu.SelectedItems(0).Text.ToUpper() = "TEST SCRIPT" Then
                If SpiralParent.tvwProjectExplorer.SelectedNode?.Parent?.Text = "Test Scripts" Then
                    Dim iTestComponentPathID As Integer = Convert.ToInt32(objUTAFDatabase.getPathID(SpiralParent.tvwProjectExplorer.SelectedNode.Text, "Script"))
                    objUTAFDatabase.AddTestScript(txtTableName.Text, iTestComponentPathID)

                    GlobalFunctions.RefreshProject()

                    ' Unlike the other branches, this one selects the new node before closing the
                    ' dialog.
                    SpiralParent.OpenTable(txtTableName.Text, TableType.SuiteTables, "", False)

                    Dim strPageName As String = txtTableName.Text
                    Dim aTreeNodes() As TreeNode = SpiralParent.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(3).Nodes.Find(strPageName, True)

                    SpiralParent.tvwProjectExplorer.SelectedNode = aTreeNodes(0)

                    Me.Close()
                End If

            ElseIf listMenu.SelectedItems(0).Text.ToUpper() = "BATCH SCRIPT" Then
                If SpiralParent.tvwProjectExplorer.SelectedNode?.Parent?.Text = "Batch Scripts" Then
                    Dim iTestComponentPathID As Integer = Convert.ToInt32(objUTAFDatabase.getPathID(SpiralParent.tvwProjectExplorer.SelectedNode.Text, "Batch"))
                    objUTAFDatabase.AddBatchScript(txtTableName.Text, iTestComponentPathID)

                    GlobalFunctions.RefreshProject()

                    SpiralParent.OpenTable(txtTableName.Text, TableType.CycleDriverTables, "", False)

                    Me.Close()

                    Dim strPageName As String = txtTableName.Text
                    Dim aTreeNodes() As TreeNode = SpiralParent.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(4).Nodes.Find(strPageName, True)

                    SpiralParent.tvwProjectExplorer.SelectedNode = aTreeNodes(0)
                End If
            ElseIf listMenu.SelectedItems(0).Text.ToUpper() = "OBJECTS PAGE" Then
                If SpiralParent.tvwProjectExplorer.SelectedNode?.Parent?.Text = "Object Map" Then
                    ' The same 3 is passed to the lookup and to AddObjectPage, so the duplicate
                    ' check covers the kind being added. The two values must stay in step.
                    If (objUTAFDatabase.getObjectPageID(txtTableName.Text, 3) > 0) Then
                        ' Returning here leaves the dialog open so the user can enter another
                        ' name.
                        MsgBox("Object Map page is already existing with this name. Please use different name.", MsgBoxStyle.Information)
                        Return
                    End If
                    Dim iTestComponentPathID As Integer = Convert.ToInt32(objUTAFDatabase.getPathID(SpiralParent.tvwProjectExplorer.SelectedNode.Text, "ObjectMap"))
                    objUTAFDatabase.AddObjectPage(txtTableName.Text, 3, iTestComponentPathID, 0)

                    GlobalFunctions.RefreshProject()

                    Dim strPageName As String = txtTableName.Text
                    Dim aTreeNodes() As TreeNode = SpiralParent.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(0).Nodes.Find(strPageName, True)
                    SpiralParent.tvwProjectExplorer.SelectedNode = aTreeNodes(0)

                    ' The Object Map table opens only after its tree node is selected, with the
                    ' remembered folder as prefix.
                    SpiralParent.OpenTable(strFolderName & "\" & txtTableName.Text, TableType.ObjectMap, "", False)

                    Me.Close()

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Inserts the testdata row, reads its ID back by trimmed name, then inserts one
    ''' testdatacolumns row per column name with the project ID.
    ''' </summary>
    Private Sub CreateBlankTestData(ByVal iTestComponentPathID As Integer)
        Dim strSQLQuery As String

        ' Single quotes are doubled so the quoted SQL literal stays intact; the name is trimmed,
        ' matching the trimmed name used for the ID lookup next.
        strSQLQuery = "INSERT INTO testdata (TestDataTableName,ProjectID,FolderPath) " & _
            "VALUES ('" & txtTableName.Text.Trim.Replace("'", "''") & "'," & GlobalVariables.ProjectID.ToString & "," & iTestComponentPathID.ToString & ")"
        objUTAFDatabase.ExecuteSQLQuery(strSQLQuery)

        ' The ID is found by name, so it depends on the row inserted just above.
        Dim iTestDataFileID As Integer = objUTAFDatabase.getTestDataFileID(txtTableName.Text.Trim)
        Dim strColumnNameArray() As String
        Dim stringValue As String
        ' Removing trailing semicolons avoids an empty last entry: "Name;Age;" becomes "Name;Age"
        ' and splits into two names. Text with no semicolon still yields one entry.
        stringValue = txtColumns.Text.TrimEnd(";")
        strColumnNameArray = stringValue.Split(";")

        For i As Integer = 0 To strColumnNameArray.Length - 1
            ' Column positions are 1-based, so "Name;Age" inserts (1,'Name',...) and
            ' (2,'Age',...).
            strSQLQuery = "INSERT INTO testdatacolumns VALUES " _
            & "(" & CStr(i + 1) & ",'" & strColumnNameArray(i).Replace("'", "''") & "'," & iTestDataFileID.ToString & "," & GlobalVariables.ProjectID.ToString & ")"
            objUTAFDatabase.ExecuteSQLQuery(strSQLQuery)
        Next

    End Sub

    ''' <summary>
    ''' Builds a dataset holding one empty table named "Sheet1" with three header columns and
    ''' exports it through SpiralExcel to strNewFileName.
    ''' </summary>
    Private Sub CreateBlankSuiteTable()
        Dim objWBFunctions As DataSet = New DataSet()
        Dim dtSuiteTable As New DataTable("Sheet1")
        dtSuiteTable.Columns.Add(New DataColumn("StepName"))
        dtSuiteTable.Columns.Add(New DataColumn("Aruguments"))
        dtSuiteTable.Columns.Add(New DataColumn("Descritpion"))
        objWBFunctions.Tables.Add(dtSuiteTable)

        Dim objSpiralExcel As SpiralExcel = New SpiralExcel()

        objSpiralExcel.Export(objWBFunctions, strNewFileName)

    End Sub

    ''' <summary>
    ''' Same pattern as the suite table, with the three cycle-driver header columns.
    ''' </summary>
    Private Sub CreateBlankCycleDriverTable()
        Dim objWBFunctions As DataSet = New DataSet()
        Dim dtSuiteTable As New DataTable("Sheet1")
        dtSuiteTable.Columns.Add(New DataColumn("CycleDriverName"))
        dtSuiteTable.Columns.Add(New DataColumn("RunStatus"))
        dtSuiteTable.Columns.Add(New DataColumn("Description"))
        objWBFunctions.Tables.Add(dtSuiteTable)

        Dim objSpiralExcel As SpiralExcel = New SpiralExcel()

        objSpiralExcel.Export(objWBFunctions, strNewFileName)

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCollection_Click(sender As Object, e As EventArgs) Handles btnCollection.Click
        ' The collection dialog gets this form as its argument and is shown modelessly, so this
        ' dialog remains open alongside it.
        Dim objAddColumns As New AddColumns(Me)

        objAddColumns.Show()
    End Sub

    Private Sub rbNonWeb_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
End Class
