Imports Newtonsoft.Json.Linq
Imports System.Text.RegularExpressions

''' <summary>
''' Turns a Selenium IDE JSON export into rows of the project database. Both methods share the one
''' SpiralDatabase created by the import and the project ID held in GlobalVariables.
''' </summary>
Public Class XMLOperations
    ''' <summary>
    ''' Imports a Selenium IDE project (.side) into the open project: the command targets become
    ''' objects of an object map page named after the .side project, and each test becomes a test
    ''' script component of that name whose steps name the page, object, operation and value.
    ''' Folders "SeleniumIDE" are created when missing. Commands with no operation are reported in
    ''' the message pane and returned.
    ''' </summary>
    Public Shared Function importSeleniumIDEFile(ByVal sFileName As String) As List(Of String)
        Dim oSide As JObject = JObject.Parse(IO.File.ReadAllText(sFileName))
        Dim oDatabase As New SpiralDatabase
        Dim sFolder As String = "SeleniumIDE"
        Dim sPage As String = oSide.Value(Of String)("name")
        Dim lstSkipped As New List(Of String)
        ' A path ID of zero or less counts as not found, so the folder is added only once and a
        ' repeat import reuses it.
        If oDatabase.getPathID(sFolder, "ObjectMap") <= 0 Then oDatabase.AddObjectMapPath(sFolder)
        If oDatabase.getPathID(sFolder, "ScriptComponent") <= 0 Then oDatabase.AddTestScriptComponentPath(sFolder)
        ' The same page type argument 3 is passed to both the lookup and the insert, so the lookup
        ' on the next line finds the page that was just added.
        If oDatabase.getObjectPageID(sPage, 3) <= 0 Then oDatabase.AddObjectPage(sPage, 3, oDatabase.getPathID(sFolder, "ObjectMap"), 0)
        ' The ID is read again after the possible insert because AddObjectPage's result is not
        ' used.
        Dim iPageID As Integer = oDatabase.getObjectPageID(sPage, 3)
        Dim iComponentPathID As Integer = oDatabase.getPathID(sFolder, "ScriptComponent")
        For Each oTest As JObject In oSide("tests")
            Dim sComponent As String = oTest.Value(Of String)("name")
            If oDatabase.getTestScriptComponentID(sComponent, iComponentPathID) <= 0 Then oDatabase.AddTestScriptComponent(sComponent, iComponentPathID)
            Dim iComponentID As Integer = oDatabase.getTestScriptComponentID(sComponent, iComponentPathID)
            ' The component's old steps are deleted before its commands are written, so importing
            ' the same test again replaces its steps instead of appending to them. Objects already
            ' on the page are kept.
            oDatabase.ExecuteSQLQuery("DELETE FROM componentsteps WHERE TestScriptComponentID=@p0 AND ProjectID=@p1", iComponentID, GlobalVariables.ProjectID)
            ' iStep counts only imported commands, so skipped ones leave no gap. For the commands
            ' open, mouseOver, click, the steps are numbered 1 and 2.
            Dim iStep As Integer = 0
            For Each oCommand As JObject In oTest("commands")
                Dim sCommand As String = oCommand.Value(Of String)("command")
                Dim sTarget As String = oCommand.Value(Of String)("target")
                Dim sValue As String = oCommand.Value(Of String)("value")
                Dim sOperation As String = "", sType As String = ""
                ' A command that is not listed leaves sOperation empty. sType becomes the prefix
                ' of the object name in AddObject. "open" has no type because it creates no
                ' object.
                Select Case sCommand
                    Case "open" : sOperation = "StartWebApplication"
                    Case "click", "clickAt" : sOperation = "Click" : sType = "WebElement"
                    Case "type", "sendKeys" : sOperation = "SetText" : sType = "WebEdit"
                    Case "select" : sOperation = "SelectItemFromList" : sType = "WebSelect"
                    Case "verifyText", "assertText" : sOperation = "VerifyXMLValueByXPath" : sType = "XMLElement"
                    Case "verifyElementPresent", "assertElementPresent", "waitForElementPresent", "waitForElementVisible" : sOperation = "SyncAndVerify" : sType = "WebElement"
                End Select
                If sOperation = "" Then
                    lstSkipped.Add(sCommand)
                    UtilFunctions.ShowMessage("Selenium IDE command '" & sCommand & "' in " & sComponent & " has no operation and was not imported")
                    Continue For
                End If
                ' The empty page name and the "Browser" object are kept only for
                ' StartWebApplication. Every other operation replaces both below.
                Dim sPageName As String = "", sObjectName As String = "Browser", sData As String = sValue
                If sOperation = "StartWebApplication" Then
                    ' A target that starts with "/" is joined to the project's url after the url's
                    ' trailing slashes are removed. A url "base/" and a target "/login" give
                    ' "base/login,chrome".
                    sData = If(sTarget.StartsWith("/"), oSide.Value(Of String)("url").TrimEnd("/"c) & sTarget, sTarget) & ",chrome"
                Else
                    sPageName = sPage
                    sObjectName = AddObject(oDatabase, iPageID, sType, sTarget)
                    ' For select values, the 6-character "label=" prefix is removed, so
                    ' "label=Blue" is stored as "Blue".
                    If sData.StartsWith("label=") Then sData = sData.Substring(6)
                End If
                iStep += 1
                ' Values are positional. The last parameter keeps the original command and target
                ' as text, and the two '' literals fill the remaining columns.
                oDatabase.ExecuteSQLQuery("INSERT INTO componentsteps VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,'',@p7,'')", iStep, iComponentID, GlobalVariables.ProjectID,
                                          sPageName, sObjectName, sOperation, sData, sCommand & " " & sTarget)
            Next
        Next
        Return lstSkipped
    End Function

    ''' <summary>The object "Type::Name" for a Selenium IDE locator, added to the page when missing.</summary>
    Private Shared Function AddObject(ByVal oDatabase As SpiralDatabase, ByVal iPageID As Integer, ByVal sType As String, ByVal sTarget As String) As String
        Dim sKind As String = "xpath", sLocator As String = sTarget
        ' Only these five prefixes are split off. Any other target, such as "//div[1]", is kept
        ' whole and stored with the kind "xpath".
        Dim oMatch As Match = Regex.Match(sTarget, "^(id|name|css|xpath|linkText)=(.*)$")
        If oMatch.Success Then
            sKind = oMatch.Groups(1).Value
            sLocator = oMatch.Groups(2).Value
        End If
        ' Each run of characters that are not letters or digits becomes one underscore, and the
        ' outer underscores are trimmed. Type WebEdit with "id=user-name" gives
        ' "WebEdit::user_name". Locators that differ only in punctuation map to the same object.
        Dim sObjectName As String = sType & "::" & Regex.Replace(sLocator, "[^A-Za-z0-9]+", "_").Trim("_"c)
        ' An object is inserted only when no object of that name is on the page. An existing
        ' object keeps the locator it already has.
        If CInt(oDatabase.Import("SELECT COUNT(*) FROM objectsinfo WHERE PageID=@p0 AND ProjectID=@p1 AND ObjectName=@p2", iPageID, GlobalVariables.ProjectID, sObjectName).Tables(0).Rows(0)(0)) = 0 Then
            ' SrNo continues from the page's highest number. COALESCE makes an empty page start at
            ' 1.
            Dim iSrNo As Integer = CInt(oDatabase.Import("SELECT COALESCE(MAX(SrNo),0) FROM objectsinfo WHERE PageID=@p0 AND ProjectID=@p1", iPageID, GlobalVariables.ProjectID).Tables(0).Rows(0)(0)) + 1
            oDatabase.ExecuteSQLQuery("INSERT INTO objectsinfo VALUES (@p0,@p1,@p2,@p3,@p4,@p5,'')", iSrNo, iPageID, GlobalVariables.ProjectID, sObjectName, sKind, sLocator)
        End If
        ' The name is returned whether the object was added or already there, so the step always
        ' refers to it.
        Return sObjectName
    End Function
End Class
