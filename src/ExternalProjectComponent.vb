Public Class ExternalProjectComponent
    Public sSelectedComponentName
    Private Sub ExternalProjectComponent_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnSelectComponent_Click(sender As Object, e As EventArgs) Handles btnSelectComponent.Click
        ' Writes to the form's default instance and joins the Name keys of the parent and the
        ' node, e.g. "Common.Login"; with no node or a root node selected nothing is chosen.
        If tvWExternalProject.SelectedNode?.Parent Is Nothing Then Exit Sub
        ExternalProjectComponentFrm.sSelectedComponentName = tvWExternalProject.SelectedNode.Parent.Name + "." + tvWExternalProject.SelectedNode.Name
        Me.Hide()

    End Sub

    Private Sub tvWExternalProject_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvWExternalProject.AfterSelect

    End Sub

End Class
