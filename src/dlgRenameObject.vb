Public Class dlgRenameObject

    Public sPreviousObjectName As String
    Public sNewObjectName As String
    Public sPageName As String

    ''' <summary>
    ''' Stores the page and the current object name. sNewObjectName is set when Rename is clicked.
    ''' </summary>
    Public Sub New(ByVal strPageName As String, ByVal strPreviousObjectName As String)
        InitializeComponent()
        Try
            sPageName = strPageName
            sPreviousObjectName = strPreviousObjectName
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Renames the object on its page and in the component steps that use it on that page, and
    ''' shows the new name in the open object map.
    ''' </summary>
    Private Sub BtnRenameObject_Click(sender As Object, e As EventArgs) Handles btnRenameObject.Click
        sNewObjectName = txtObjectName.Text.Trim()
        If sNewObjectName = "" Then Exit Sub
        Dim objUTAF As New SpiralDatabase
        objUTAF.ExecuteSQLQuery("UPDATE objectsinfo SET ObjectName=@p0 WHERE PageID=@p1 AND ProjectID=@p2 AND ObjectName=@p3", sNewObjectName, objUTAF.getObjectPageID(sPageName, 3), GlobalVariables.ProjectID, sPreviousObjectName)
        objUTAF.ExecuteSQLQuery("UPDATE componentsteps SET ObjectName=@p0 WHERE BrowserPage=@p1 AND ProjectID=@p2 AND ObjectName=@p3", sNewObjectName, sPageName, GlobalVariables.ProjectID, sPreviousObjectName)
        If SpiralParent.tabMain.TabPages.Count > 0 AndAlso SpiralParent.tabMain.SelectedTab.Controls.Count > 0 AndAlso TypeOf SpiralParent.tabMain.SelectedTab.Controls(0) Is ucObjectMap Then
            For Each dgvRow As DataGridViewRow In CType(SpiralParent.tabMain.SelectedTab.Controls(0), ucObjectMap).dgvObjectMapTable.Rows
                If Convert.ToString(dgvRow.Cells(0).Value) = sPreviousObjectName Then dgvRow.Cells(0).Value = sNewObjectName
            Next
        End If
        Me.Close()
    End Sub
End Class
