''' <summary>The project file (.utaf, XML) of older projects.</summary>
Public Class SpiralSolutionFile
    ''' <summary>The tool name of the active object map, from the file's ActiveObjectMap element.</summary>
    Public Function GetActiveObjectMap(ByVal sProjectFilePath As String) As String
        Dim oDocument As New Xml.XmlDocument()
        oDocument.Load(sProjectFilePath)
        Dim oNode As Xml.XmlNode = oDocument.SelectSingleNode("//ActiveObjectMap")
        Return If(oNode Is Nothing, "", oNode.InnerText)
    End Function
End Class
