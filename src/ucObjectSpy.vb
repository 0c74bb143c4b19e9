''' <summary>
''' User control that, through Handles clauses, binds handlers to the Click, TextChanged and
''' SelectedIndexChanged events of its buttons, text box, label, combo box and grid, and keeps a
''' base address and a browser name as private string fields.
''' </summary>
Public Class ucObjectSpy
    Private baseURL As String = "http://newtours.demoaut.com/"
    Private browser As String

    ''' <summary>
    ''' Handles subscribes this method to the button's Click event when the control is created, so
    ''' no AddHandler call is needed.
    ''' </summary>
    Private Sub btnOpenApplication_Click(sender As Object, e As EventArgs) Handles btnOpenApplication.Click

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub btnPageProperties_Click(sender As Object, e As EventArgs) Handles btnPageProperties.Click

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub LoadIntoObjectPage_Click(sender As Object, e As EventArgs) Handles LoadIntoObjectPage.Click

    End Sub
End Class
