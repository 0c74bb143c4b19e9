''' <summary>
''' Lets the user edit the column list of the parent ucTestData's test data in a list box. On load
''' it reads the parent's existing names as one semicolon-separated string and keeps them in
''' strColumnNames. That snapshot stays unchanged until OK compares it with the final list. OK
''' passes the names to add and the names to drop back to the parent, then closes. Cancel closes
''' without calling the parent.
''' </summary>
Public Class AddColumnsToExistingTable
    Dim strColumnNames() As String
    Private m_parent As ucTestData
    Public Sub New(ByVal frm1 As ucTestData)
        InitializeComponent()

        m_parent = frm1 
    End Sub
    Private Sub AddColumns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The loop stops one element short of the split result, which drops a trailing empty
        ' piece: "A;B;" splits into {"A","B",""}, and only A and B are listed.
        strColumnNames = m_parent.GetAllExistingColumnNames().Split(CChar(";"))
        For somecntr_i As Integer = 0 To strColumnNames.Length - 2
            listColumns.Items.Add(strColumnNames(somecntr_i).ToString)
        Next
        If listColumns.Items.Count = 0 Then
            btnRemove.Enabled = False
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not String.IsNullOrEmpty(txtColumnName.Text) Then

            Dim boolIsColumnNameOK As Boolean = True
            Dim strNotAllowedInColumnName() As String = {}
            For Each strTemp As String In strNotAllowedInColumnName
                If txtColumnName.Text.Contains(strTemp) = True Then
                    MessageBox.Show("'" & strTemp & "' is not allowed in column name")
                    boolIsColumnNameOK = False
                End If
            Next

            If boolIsColumnNameOK = True Then
                Dim boolIsColumnExisting As Boolean = False
                For Each objItem As Object In listColumns.Items
                    ' Duplicates are checked case-insensitively, so "col1" is rejected when "COL1"
                    ' is listed. The later comparisons in OK are case-sensitive.
                    If objItem.ToString.ToUpper = txtColumnName.Text.ToUpper Then
                        boolIsColumnExisting = True
                        Exit For
                    End If
                Next
                If Not boolIsColumnExisting Then
                    listColumns.Items.Add(txtColumnName.Text)
                    listColumns.Refresh()
                    txtColumnName.Text = ""
                    txtColumnName.Focus()
                Else
                    MsgBox("Column name is already existing in the list.")
                End If
            End If

        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        listColumns.Items.Remove(listColumns.SelectedItem)
        If listColumns.Items.Count = 0 Then
            btnRemove.Enabled = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Adding ListColumns items not present in strColumnNames
        Dim strColumnsNamesToAdd(listColumns.Items.Count - 1) As String
        ' Both result arrays are positional, with one slot per list item or per original name.
        ' Slots for matched names stay Nothing. With original {A,B} and list {A,C}, the add array
        ' is {Nothing,"C"} and the delete array is {Nothing,"B"}.
        Dim boolColumnMatch As Boolean = False
        For Incr_i As Integer = 0 To listColumns.Items.Count - 1
            boolColumnMatch = False
            For Incr_j As Integer = 0 To strColumnNames.Length - 1
                If listColumns.Items.Item(Incr_i).ToString = strColumnNames(Incr_j) Then
                    boolColumnMatch = True
                    Exit For
                End If
            Next
            If boolColumnMatch = False Then
                strColumnsNamesToAdd(Incr_i) = listColumns.Items.Item(Incr_i).ToString
            End If
        Next

        'Deleting strColumnNames not present in ListColumns
        Dim strColumnsNamesToDel(strColumnNames.Length - 1) As String
        For Incr_i As Integer = 0 To strColumnNames.Length - 1

            boolColumnMatch = False
            For Incr_j As Integer = 0 To listColumns.Items.Count - 1
                If listColumns.Items.Item(Incr_j).ToString = strColumnNames(Incr_i) Then
                    boolColumnMatch = True
                    Exit For
                End If
            Next
            If boolColumnMatch = False Then
                strColumnsNamesToDel(Incr_i) = strColumnNames(Incr_i)
            End If
        Next

        ' The parent adds the new columns before it removes the old ones. It receives the full
        ' arrays, gaps included.
        m_parent.AddColumnsToTestData(strColumnsNamesToAdd)
        m_parent.RemoveColumnsFromTestData(strColumnsNamesToDel)
        Me.Close()
    End Sub

    Private Sub listColumns_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listColumns.SelectedIndexChanged
        ' Any selection change turns Remove back on after it was disabled for an empty list.
        btnRemove.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here skips both parent calls, so the edits in the list box are discarded.
        Me.Close()
    End Sub


End Class
