Imports SpiralTest
Imports System.Windows.Forms

Public Class TablesTests
    ''' <summary>
    ''' Through New Folder and New Table, one table of each kind is created and opened; rows put
    ''' into the batch and the script are saved, and Refresh on every tab loads them back.
    ''' </summary>
    <Fact>
    Public Sub NewTablesOpenSaveAndRefreshForEveryKind()
        Dim oDatabase = TestDatabase.NewProject()
        Dim frmMain As SpiralParent = SpiralTest.My.MyProject.Forms.SpiralParent
        frmMain.Show()
        frmMain.EnableProjectSpecificSettings()
        GlobalFunctions.RefreshProject()
        For iKind As Integer = 0 To 4
            Dim ndCategory As TreeNode = frmMain.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(iKind)
            frmMain.tvwProjectExplorer.SelectedNode = ndCategory
            Using frmFolder As New NewFolder
                frmFolder.Show()
                frmFolder.txtNewFolderPath.Text = "Folder" & iKind
                frmFolder.btnNewFolderOk.PerformClick()
            End Using
            frmMain.tvwProjectExplorer.SelectedNode = frmMain.tvwProjectExplorer.Nodes(0).Nodes(0).Nodes(iKind).Nodes(0)
            Using frmTable As New NewTable(GlobalVariables.ProjectDirectory)
                frmTable.Show()
                frmTable.listMenu.Items(iKind).Selected = True
                frmTable.txtTableName.Text = "Table" & iKind
                frmTable.txtColumns.Text = "UserName;"
                frmTable.btnOK.PerformClick()
            End Using
        Next
        Assert.Equal({"ObjectMap\Folder0\Table0", "TestData\Table1", "ScriptComponent\Folder2\Table2", "ScriptTab\Table3", "BatchTab\Table4"},
                     frmMain.tabMain.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
        Dim ucScript As ucSuiteTable = frmMain.tabMain.TabPages(3).Controls(0)
        ucScript.dgvSuiteTable.Rows.Add(1, "Folder2", "Table2", "Table1", "Sign in", "", "YES")
        Dim ucBatch As ucCycleDriverTable = frmMain.tabMain.TabPages(4).Controls(0)
        ucBatch.dgvCycleDriverTable.Rows.Add("Table3", "True", "Smoke", "")
        For i As Integer = 0 To 4
            frmMain.tabMain.SelectedIndex = i
            frmMain.SaveTable()
            frmMain.cmsRefresh.PerformClick()
        Next
        ucScript = frmMain.tabMain.TabPages(3).Controls(0)
        Assert.Equal("YES", ucScript.dgvSuiteTable.Rows(0).Cells(6).Value)
        ucBatch = frmMain.tabMain.TabPages(4).Controls(0)
        Assert.Equal("Table3", ucBatch.dgvCycleDriverTable.Rows(0).Cells(0).Value)
        Assert.Equal({"UserName"}, oDatabase.getTestDataColumnList(oDatabase.getTestDataFileID("Table1")).ToArray())
        frmMain.Close()
    End Sub
End Class
