' Loads projects from a SpiralDatabase into a tree of root, project, "Test Script Components"
' group, folder and component nodes, then lets the user pick one component. AfterSelect enables
' the Select button only for component nodes. Clicking Select stores the project, folder and
' component texts in sSelectedComponentName and closes the dialog with OK. A load error is shown
' as a message and leaves the tree partly built.
Imports SpiralLibrary
Public Class ExternalProjectComponentFrm
    Public sSelectedComponentName
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' Walks up from a component node: folder, group node, then project, e.g.
        ' "Shop.Login.OpenPage". This relies on the button being enabled only for component nodes.
        sSelectedComponentName = tvWExternalProject.SelectedNode.Parent.Parent.Parent.Text + "." + tvWExternalProject.SelectedNode.Parent.Text + "." + tvWExternalProject.SelectedNode.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub ExternalProjectComponentFrm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim aFirstNode As TreeNode
            Dim aSecondNode As TreeNode
            Dim aNode
            Dim aTestCaseInternalName As TreeNode

            ' Stays disabled until AfterSelect sees a component node.
            btnSelect.Enabled = False

            tvWExternalProject.Nodes.Clear()
            Dim QTPNodes(3) As TreeNode
            Dim aDatabase As New SpiralDatabase

            Dim aConfigRootNode As TreeNode
            aConfigRootNode = tvWExternalProject.Nodes.Add("Projects", "Projects")

            Dim aProjectsList As List(Of String)
            aProjectsList = aDatabase.getProjectsList()

            ' With no projects the tree holds only the root node.
            If (aProjectsList.Count = 0) Then Exit Sub

            For Each aProjectName In aProjectsList

                aSecondNode = aConfigRootNode.Nodes.Add(aProjectName)

                aFirstNode = aSecondNode.Nodes.Add("Test Script Components")
                aFirstNode.ImageIndex = 4


                Dim aProjectID As Integer
                aProjectID = aDatabase.getProjectID(aProjectName)
                Dim aItemsList As List(Of String)


                aItemsList = aDatabase.getFoldersList("ScriptComponent", aProjectID)

                For Each aNode In aItemsList

                    ' Folder and component nodes use their text as key, so the Nodes(key) lookups
                    ' below find the node just added.
                    aTestCaseInternalName = aFirstNode.Nodes.Add(aNode, aNode)
                    aFirstNode.Nodes(aNode).ImageIndex = 4
                    aFirstNode.Nodes(aNode).SelectedImageIndex = 4

                    Dim aPathID As Integer
                    ' The folder's path ID picks which components are listed under it.
                    aPathID = aDatabase.getPathID(aNode, "ScriptComponent", aProjectID)

                    Dim aQTPItemsList As List(Of String)
                    aQTPItemsList = aDatabase.getTestItemsList(aPathID, "ScriptComponent", aProjectID)

                    For Each aQTPItem In aQTPItemsList
                        aTestCaseInternalName.Nodes.Add(aQTPItem, aQTPItem)
                        aTestCaseInternalName.Nodes(aQTPItem).ImageIndex = 6
                        aTestCaseInternalName.Nodes(aQTPItem).SelectedImageIndex = 6
                    Next  ' aQTPItem

                Next  ' aNode

            Next  ' aProjectName

        Catch ex As Exception
            DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try


    End Sub


    ''' <summary>
    ''' Any exception here is ignored, and the button keeps its last state.
    ''' </summary>
    Private Sub tvWExternalProject_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvWExternalProject.AfterSelect
        Try
            ' Only component nodes have the group node as grandparent, while folder nodes have the
            ' project and the project and root nodes none.
            If (tvWExternalProject.SelectedNode.Parent?.Parent?.Text = "Test Script Components") Then
                btnSelect.Enabled = True
            Else : btnSelect.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
