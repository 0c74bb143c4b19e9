Imports SpiralTest

Public Class SpiralParentTests
    <Fact>
    Public Sub MainWindowOpensAndOpenProjectFillsTheProjectTree()
        Dim frmMain As SpiralParent = SpiralTest.My.MyProject.Forms.SpiralParent
        frmMain.Show()
        Assert.Equal({"&File", "&Edit", "Project", "Tools", "&Help"}, frmMain.MenuStrip.Items.Cast(Of Windows.Forms.ToolStripItem).Select(Function(i) i.Text).ToArray())
        Assert.False(frmMain.ProjectToolStripMenuItem.Enabled)
        Dim frmOpen As frmOpenProject = SpiralTest.My.MyProject.Forms.frmOpenProject
        frmOpen.Show()
        Assert.Contains("FirstProject", frmOpen.cmbProjects.Items.Cast(Of String))
        frmOpen.cmbProjects.SelectedItem = "FirstProject"
        frmOpen.ButtonClickSimulation()
        Assert.Equal("FirstProject", GlobalVariables.ProjectName)
        Assert.True(frmMain.ProjectToolStripMenuItem.Enabled)
        Dim ndProject As Windows.Forms.TreeNode = frmMain.tvwProjectExplorer.Nodes(0).Nodes(0)
        Assert.Equal("FirstProject", ndProject.Text)
        Assert.Equal({"Object Map", "Test Data", "Test Script Components", "Test Scripts", "Batch Scripts"}, ndProject.Nodes.Cast(Of Windows.Forms.TreeNode).Select(Function(n) n.Text).ToArray())
        frmMain.Close()
    End Sub
End Class
