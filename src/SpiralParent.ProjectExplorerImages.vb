' Adds to the SpiralParent form a public ImageList field declared WithEvents, and a handler for
' cmsProjectExplorer double-clicks.
Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form

    Public WithEvents imgListProjectExplorer As System.Windows.Forms.ImageList

    Private Sub cmsProjectExplorer_DoubleClick(sender As Object, e As EventArgs) Handles cmsProjectExplorer.DoubleClick

    End Sub

End Class
