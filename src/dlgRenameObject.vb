Public Class dlgRenameObject

    Public sPreviousObjectName As String
    Public sNewObjectName As String
    Public sPageName As String

    ''' <summary>
    ''' Stores the page and the current object name. sNewObjectName is not set anywhere in this
    ''' class.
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

    Private Sub BtnRenameObject_Click(sender As Object, e As EventArgs) Handles btnRenameObject.Click

    End Sub
End Class
