''' <summary>One object of an object map as the object editor returns it.</summary>
Public Class STEPOBJECT
    Public DisplayName As String
    Public RefXpath As String
    ''' <summary>The captured image bytes, or DBNull when the object has none.</summary>
    Public ObjectImage As Object = DBNull.Value
End Class
