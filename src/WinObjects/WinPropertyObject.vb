''' <summary>
''' Objects of a Windows application page: each row is an object's name, property kind and value.
''' Capturing needs a Windows desktop, so rows are entered by hand here. OK hands the rows to the
''' open object map through the main window's SaveObjectInfo.
''' </summary>
Public Class WinPropertyObject
    Public Sub New()
        InitializeComponent()
        Dim oDatabase As New SpiralDatabase
        Dim sPage As String = GlobalVariables.ActiveObjectMap.Substring(GlobalVariables.ActiveObjectMap.IndexOf("\") + 1)
        Dim dsObjects As DataSet = oDatabase.Import("SELECT * FROM objectsinfo where (PageID=" & oDatabase.getObjectPageID(sPage, 3).ToString & " and ProjectID=" & GlobalVariables.ProjectID.ToString & ") order by SrNo Asc")
        For Each drObject As DataRow In dsObjects.Tables(0).Rows
            dgvObjects.Rows.Add(drObject(3), drObject(4), drObject(5))
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim dtObjects As New DataTable
        For Each sColumn As String In {"SrNo", "PageID", "ObjectName", "ObjectProperty", "ObjectPropertyValue"}
            dtObjects.Columns.Add(sColumn)
        Next
        For Each dgvRow As DataGridViewRow In dgvObjects.Rows
            If Not dgvRow.IsNewRow Then dtObjects.Rows.Add(dtObjects.Rows.Count + 1, "", dgvRow.Cells(0).Value, dgvRow.Cells(1).Value, dgvRow.Cells(2).Value)
        Next
        For Each frmOpen As Object In Application.OpenForms
            If frmOpen.GetType().GetMethod("SaveObjectInfo") IsNot Nothing Then
                frmOpen.SaveObjectInfo(dtObjects)
                Exit For
            End If
        Next
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
