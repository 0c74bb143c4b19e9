' Registers a new folder path under whichever project explorer category node is selected in
' SpiralParent. The OK handler asks the database whether the typed path already exists for that
' category. Only when it does not, the handler stores the path, closes the dialog and refreshes
' the project view.
Imports System.Windows.Forms
Imports SpiralLibrary
Public Class NewFolder
    ''' <summary>
    ''' A single database object is created per dialog and shared by every branch of the OK handler.
    ''' </summary>
    Dim objUTAFDatabase As New SpiralDatabase

    Private Sub btnNewFolderOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewFolderOk.Click
        ' Node text is upper-cased, so the category match ignores case. A node matching none of
        ' the five cases leaves the dialog open with no message.
        Select Case SpiralParent.tvwProjectExplorer.SelectedNode.Text.ToUpper
            Case "TEST DATA"
                ' getPathID returning zero or less means the path is not yet registered under this
                ' category string. Any positive ID is treated as a duplicate.
                If objUTAFDatabase.getPathID(txtNewFolderPath.Text, "TestData") <= 0 Then
                    objUTAFDatabase.AddTestDataFolderPath(txtNewFolderPath.Text)
                    ' Close runs before RefreshProject, so the refresh happens with the dialog
                    ' already closed. Every branch keeps this order.
                    Me.Close()
                    RefreshProject()
                Else
                    MsgBox("Folder name is already existing. Please choose different folder name.", MsgBoxStyle.Information)
                End If
            Case "TEST SCRIPT COMPONENTS"
                If objUTAFDatabase.getPathID(txtNewFolderPath.Text, "ScriptComponent") <= 0 Then
                    objUTAFDatabase.AddTestScriptComponentPath(txtNewFolderPath.Text)
                    Me.Close()
                    RefreshProject()
                Else
                    MsgBox("Folder name is already existing. Please choose different folder name.", MsgBoxStyle.Information)
                End If
            Case "TEST SCRIPTS"
                If objUTAFDatabase.getPathID(txtNewFolderPath.Text, "Script") <= 0 Then
                    objUTAFDatabase.AddTestScriptPath(txtNewFolderPath.Text)
                    Me.Close()
                    RefreshProject()
                Else
                    MsgBox("Folder name is already existing. Please choose different folder name.", MsgBoxStyle.Information)
                End If
            Case "BATCH SCRIPTS"
                If objUTAFDatabase.getPathID(txtNewFolderPath.Text, "Batch") <= 0 Then
                    objUTAFDatabase.AddBatchScriptFolderPath(txtNewFolderPath.Text)
                    Me.Close()
                    RefreshProject()
                Else
                    MsgBox("Folder name is already existing. Please choose different folder name.", MsgBoxStyle.Information)
                End If
            Case "OBJECT MAP"
                If objUTAFDatabase.getPathID(txtNewFolderPath.Text, "ObjectMap") <= 0 Then
                    objUTAFDatabase.AddObjectMapPath(txtNewFolderPath.Text)
                    Me.Close()
                    RefreshProject()
                Else
                    MsgBox("Folder name is already existing. Please choose different folder name.", MsgBoxStyle.Information)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Cancel closes without touching the database.
    ''' </summary>
    Private Sub btnNewFolderCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewFolderCancel.Click
        Me.Close()
    End Sub
End Class
