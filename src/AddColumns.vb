''' <summary>
''' The column list of a new Test Data table: the user adds or removes names, and OK writes them
''' to the NewTable's column box as "A;B;".
''' </summary>
Public Class AddColumns
    ''' <summary>
    ''' The NewTable form whose txtColumns box is read once by the constructor and written only by
    ''' OK.
    ''' </summary>
    Private m_parent As NewTable

    Public Sub New(ByVal frmNewTable As NewTable)
        InitializeComponent()
        m_parent = frmNewTable
        ' Splitting "A;B;" gives "A", "B" and a trailing "", and the next line drops that empty
        ' piece. Names that already repeat in the box are loaded as they are, with no duplicate
        ' check.
        For Each strName As String In m_parent.txtColumns.Text.Split(CChar(";"))
            If strName <> "" Then listColumns.Items.Add(strName)
        Next
        ' Remove stays off until a list entry is selected.
        btnRemove.Enabled = False
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' An empty box adds nothing. A name made only of spaces is not empty and passes this
        ' check.
        If String.IsNullOrEmpty(txtColumnName.Text) Then Exit Sub
        ' The duplicate check ignores case, as in AddColumnsToExistingTable.
        For Each objItem As Object In listColumns.Items
            If objItem.ToString.ToUpper = txtColumnName.Text.ToUpper Then
                MsgBox("Column name is already existing in the list.")
                Exit Sub
            End If
        Next
        listColumns.Items.Add(txtColumnName.Text)
        ' The box is cleared and keeps focus, so names can be typed one after another.
        txtColumnName.Text = ""
        txtColumnName.Focus()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        listColumns.Items.Remove(listColumns.SelectedItem)
        ' After a removal the list usually has no selection, so the button turns off until the
        ' user picks another entry.
        btnRemove.Enabled = listColumns.Items.Count > 0 AndAlso listColumns.SelectedIndex >= 0
    End Sub

    Private Sub listColumns_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listColumns.SelectedIndexChanged
        btnRemove.Enabled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strColumns As String = ""
        For Each objItem As Object In listColumns.Items
            ' Each name is followed by ";", so A and B become "A;B;" and an empty list becomes "".
            ' This is the format the constructor parses.
            strColumns &= objItem.ToString & ";"
        Next
        ' This replaces the whole column box of the parent. Cancel closes without writing, so the
        ' box keeps its earlier text.
        m_parent.txtColumns.Text = strColumns
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
