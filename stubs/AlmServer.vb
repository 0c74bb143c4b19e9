' Stand-in for the HP ALM test management server, which cannot be had here. It keeps what the
' uploads send in XML files on this machine, one folder per server address: users.xml holds the
' logins it accepts, and each domain and project gets a file of tests with their design steps.
Imports System.Xml.Linq

Namespace ALM
    Public Class AlmDesignStep
        Public Property Name As String
        Public Property Description As String
    End Class

    Public Class AlmTest
        Public Property Name As String
        Public Property Folder As String
        Public Property Description As String
        Public Property Status As String
        Public Property Type As String
        Public Property Source As String
        Public Property Steps As New List(Of AlmDesignStep)
    End Class

    Public Class AlmConnection
        Private ReadOnly sDataFolder As String
        Private sProjectFile As String

        Public Sub New(ByVal sServerUrl As String)
            sDataFolder = DataFolder(sServerUrl)
        End Sub

        Private Shared Function DataFolder(ByVal sServerUrl As String) As String
            Dim sName As String = String.Concat(sServerUrl.Select(Function(c) If(Char.IsLetterOrDigit(c), c, "_"c)))
            Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "ALMServer", sName)
            IO.Directory.CreateDirectory(sFolder)
            Return sFolder
        End Function

        ''' <summary>Registers a login the server accepts.</summary>
        Public Shared Sub AddUser(ByVal sServerUrl As String, ByVal sUser As String, ByVal sPassword As String)
            Dim sFile As String = IO.Path.Combine(DataFolder(sServerUrl), "users.xml")
            Dim xUsers As XElement = If(IO.File.Exists(sFile), XElement.Load(sFile), New XElement("users"))
            xUsers.Add(New XElement("user", New XAttribute("name", sUser), New XAttribute("password", sPassword)))
            xUsers.Save(sFile)
        End Sub

        Public ReadOnly Property Connected As Boolean
            Get
                Return sProjectFile IsNot Nothing
            End Get
        End Property

        ''' <summary>Opens the domain's project when the user and password are registered.</summary>
        Public Function Login(ByVal sUser As String, ByVal sPassword As String, ByVal sDomain As String, ByVal sProject As String) As Boolean
            Dim sFile As String = IO.Path.Combine(sDataFolder, "users.xml")
            If Not IO.File.Exists(sFile) Then Return False
            If Not XElement.Load(sFile).Elements("user").Any(Function(u) u.@name = sUser AndAlso u.@password = sPassword) Then Return False
            sProjectFile = IO.Path.Combine(sDataFolder, sDomain & "." & sProject & ".xml")
            Return True
        End Function

        ''' <summary>Adds the test to the test plan, replacing one of the same name in the same folder.</summary>
        Public Sub AddTest(ByVal oTest As AlmTest)
            If Not Connected Then Throw New InvalidOperationException("Not logged in.")
            Dim xTests As XElement = If(IO.File.Exists(sProjectFile), XElement.Load(sProjectFile), New XElement("tests"))
            xTests.Elements("test").Where(Function(t) t.@name = oTest.Name AndAlso t.@folder = oTest.Folder).Remove()
            xTests.Add(New XElement("test", New XAttribute("name", oTest.Name), New XAttribute("folder", oTest.Folder),
                New XAttribute("description", oTest.Description), New XAttribute("status", oTest.Status),
                New XAttribute("type", oTest.Type), New XAttribute("source", oTest.Source),
                oTest.Steps.Select(Function(s) New XElement("step", New XAttribute("name", s.Name), New XAttribute("description", s.Description)))))
            xTests.Save(sProjectFile)
        End Sub

        ''' <summary>The tests of the open project, with their steps.</summary>
        Public Function GetTests() As List(Of AlmTest)
            If Not Connected Then Throw New InvalidOperationException("Not logged in.")
            If Not IO.File.Exists(sProjectFile) Then Return New List(Of AlmTest)
            Return XElement.Load(sProjectFile).Elements("test").Select(Function(t) New AlmTest With {
                .Name = t.@name, .Folder = t.@folder, .Description = t.@description, .Status = t.@status, .Type = t.@type, .Source = t.@source,
                .Steps = t.Elements("step").Select(Function(s) New AlmDesignStep With {.Name = s.@name, .Description = s.@description}).ToList()}).ToList()
        End Function
    End Class
End Namespace
