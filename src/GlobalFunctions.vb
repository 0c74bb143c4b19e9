' Rebuilds the main window's project and log trees from the database, writes coloured status
' messages, and counts pass, fail and not-run rows in log workbooks. RefreshProject and
' RefreshLogs read rows through SpiralDatabase and turn them into tree nodes, with RefreshLogs
' passing each result row to AddToTree, which builds the year, month, day and test-set levels. The
' tree and message routines work on controls of SpiralParent, so that form must exist before they
' are called. RefreshProject reports its errors through DisplayMessage, which appends to the
' shared message box. The remaining functions pick a tool name from an XML map, reorder the parts
' of a date string, and post a SOAP request through a synchronous WinHTTP call.
Imports System.IO
Imports SpiralLibrary
Imports SpiralLibrary.SpiralDatabase
Imports System.Xml
Imports SpiralALM
Imports SpiralRunner
Imports System.Net.Mail
Imports System.Runtime.InteropServices

''' <summary>
''' Every member is Shared and the class keeps no instance state, so callers use it as a set of
''' helpers without creating it.
''' </summary>
Public Class GlobalFunctions

    ''' <summary>
    ''' These are the tool names AutoSelectTestTool returns, so callers compare against these exact
    ''' strings and changing a value changes what detection reports.
    ''' </summary>
    Public Const UFT As String = "Unified Functional Testing"
    Public Const RFT As String = "Rational Functional Tester"
    Public Const SELENIUM As String = "Selenium"
    Public Const VSTS As String = "VisualStudioTeamSystem"
    ''' <summary>
    ''' Clears the tree and rebuilds it completely: a root, one node named after
    ''' GlobalVariables.ProjectName, and five category nodes, each filled with folder nodes and then
    ''' the items of each folder. An exception stops the build wherever it occurs, leaving a partly
    ''' built tree, and is shown in the message box rather than thrown.
    ''' </summary>
    Public Shared Sub RefreshProject()
        Try
            SpiralParent.tvwProjectExplorer.Nodes.Clear()

            Dim rootNode As TreeNode
            Dim testSetNode As TreeNode
            Dim objectMapNode As TreeNode
            Dim testObjectNode As TreeNode
            Dim testCompTestDataNode As TreeNode
            Dim testDataNode As TreeNode
            Dim testCompsNode As TreeNode
            Dim testComponentNode As TreeNode
            Dim testScriptNode As TreeNode
            Dim scriptFolderNode As TreeNode
            Dim testBatchNode As TreeNode
            Dim batchFolderNode As TreeNode
            ' A single database helper serves every folder and item query below.
            Dim SpiralDatabase As New SpiralDatabase
            Dim strFolderName

            ' The key and the text are the same, so the root can later be found by name.
            rootNode = SpiralParent.tvwProjectExplorer.Nodes.Add("Test Automation Framework", "Test Automation Framework")
            testSetNode = rootNode.Nodes.Add(GlobalVariables.ProjectName)

            objectMapNode = testSetNode.Nodes.Add("Object Map")
            ' Image indexes point into imgListProjectExplorer, which is attached below. A category
            ' and its folders share one index and the items use another, for example 3 for object
            ' map folders and 5 for the objects under them.
            objectMapNode.ImageIndex = 3

            testDataNode = testSetNode.Nodes.Add("Test Data")
            testDataNode.ImageIndex = 7

            testCompsNode = testSetNode.Nodes.Add("Test Script Components")
            testCompsNode.ImageIndex = 4

            testScriptNode = testSetNode.Nodes.Add("Test Scripts")
            testScriptNode.ImageIndex = 9

            testBatchNode = testSetNode.Nodes.Add("Batch Scripts")
            testBatchNode.ImageIndex = 11
            SpiralParent.tvwProjectExplorer.ImageList = SpiralParent.imgListProjectExplorer

            ' Each category repeats the same pattern: list the folder names for a category key,
            ' add a node keyed by the folder name, look up that folder's ID with getPathID, then
            ' add each item under it. The key strings must match the ones the database uses.
            Dim objMapFoldersList = SpiralDatabase.getFoldersList("ObjectMap")
            Dim objMapList As List(Of String)
            Dim testObject As String

            objectMapNode.Nodes.Clear()
            For Each strFolderName In objMapFoldersList
                testObjectNode = objectMapNode.Nodes.Add(strFolderName, strFolderName)
                ' Nodes.Item(key) returns the first node with that key, which is the one just
                ' added unless two folders share a name.
                objectMapNode.Nodes.Item(strFolderName).ImageIndex = 3
                objectMapNode.Nodes.Item(strFolderName).SelectedImageIndex = 3
                Dim projID As Integer
                projID = SpiralDatabase.getPathID(strFolderName, "ObjectMap")
                objMapList = SpiralDatabase.getTestItemsList(projID, "ObjectMap")
                For Each testObject In objMapList
                    testObjectNode.Nodes.Add(testObject, testObject)
                    testObjectNode.Nodes.Item(testObject).ImageIndex = 5
                    testObjectNode.Nodes.Item(testObject).SelectedImageIndex = 5
                Next
            Next

            Dim testDataFolderList = SpiralDatabase.getFoldersList("TestData")
            Dim testDataList As List(Of String)
            Dim strTestData As String

            testBatchNode.Nodes.Clear()
            For Each strFolderName In testDataFolderList
                testCompTestDataNode = testDataNode.Nodes.Add(strFolderName, strFolderName)
                testDataNode.Nodes.Item(strFolderName).ImageIndex = 7
                testDataNode.Nodes.Item(strFolderName).SelectedImageIndex = 7
                Dim projID As Integer
                projID = SpiralDatabase.getPathID(strFolderName, "TestData")
                testDataList = SpiralDatabase.getTestItemsList(projID, "TestData")
                For Each strTestData In testDataList
                    testCompTestDataNode.Nodes.Add(strTestData, strTestData)
                    testCompTestDataNode.Nodes.Item(strTestData).ImageIndex = 8
                    testCompTestDataNode.Nodes.Item(strTestData).SelectedImageIndex = 8
                Next
            Next
            Dim testComponentFolderList = SpiralDatabase.getFoldersList("ScriptComponent")
            Dim testCompList As List(Of String)
            Dim testComponent As String

            testCompsNode.Nodes.Clear()
            For Each strFolderName In testComponentFolderList
                testComponentNode = testCompsNode.Nodes.Add(strFolderName, strFolderName)
                testCompsNode.Nodes.Item(strFolderName).ImageIndex = 4
                testCompsNode.Nodes.Item(strFolderName).SelectedImageIndex = 4
                Dim projID As Integer
                projID = SpiralDatabase.getPathID(strFolderName, "ScriptComponent")
                testCompList = SpiralDatabase.getTestItemsList(projID, "ScriptComponent")
                For Each testComponent In testCompList
                    testComponentNode.Nodes.Add(testComponent, testComponent)
                    testComponentNode.Nodes.Item(testComponent).ImageIndex = 6
                    testComponentNode.Nodes.Item(testComponent).SelectedImageIndex = 6
                Next
            Next
            Dim testScriptFolderList = SpiralDatabase.getFoldersList("Script")
            Dim testScriptList As List(Of String)
            Dim testScript As String

            testScriptNode.Nodes.Clear()
            For Each strFolderName In testScriptFolderList
                scriptFolderNode = testScriptNode.Nodes.Add(strFolderName, strFolderName)
                testScriptNode.Nodes.Item(strFolderName).ImageIndex = 9
                testScriptNode.Nodes.Item(strFolderName).SelectedImageIndex = 9
                Dim projID As Integer
                projID = SpiralDatabase.getPathID(strFolderName, "Script")
                testScriptList = SpiralDatabase.getTestItemsList(projID, "Script")
                For Each testScript In testScriptList
                    scriptFolderNode.Nodes.Add(testScript, testScript)
                    scriptFolderNode.Nodes.Item(testScript).ImageIndex = 10
                    scriptFolderNode.Nodes.Item(testScript).SelectedImageIndex = 10
                Next
            Next
            Dim batchScriptFolderList = SpiralDatabase.getFoldersList("Batch")
            Dim batchScriptList As List(Of String)
            Dim batchScript As String

            testBatchNode.Nodes.Clear()
            For Each strFolderName In batchScriptFolderList
                batchFolderNode = testBatchNode.Nodes.Add(strFolderName, strFolderName)
                testBatchNode.Nodes.Item(strFolderName).ImageIndex = 11
                testBatchNode.Nodes.Item(strFolderName).SelectedImageIndex = 11
                Dim projID As Integer
                projID = SpiralDatabase.getPathID(strFolderName, "Batch")
                batchScriptList = SpiralDatabase.getTestItemsList(projID, "Batch")
                For Each batchScript In batchScriptList
                    batchFolderNode.Nodes.Add(batchScript, batchScript)
                    batchFolderNode.Nodes.Item(batchScript).ImageIndex = 12
                    batchFolderNode.Nodes.Item(batchScript).SelectedImageIndex = 12
                Next
            Next
            ' Nodes(0) is the root, because the tree was cleared at the start. Expanding it and
            ' the project node below it shows the five categories at once.
            SpiralParent.tvwProjectExplorer.Nodes(0).Expand()
            SpiralParent.tvwProjectExplorer.Nodes(0).Nodes.Item(0).Expand()

        Catch ex As Exception
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub
    ''' <summary>
    ''' Appends the message on a new line after a " - " prefix, then selects from the old end of the
    ''' text, so SelectionColor changes only the new entry: red for errors, blue for warnings and
    ''' black for None. Any other MessageType value keeps the current colour.
    ''' </summary>
    Public Shared Sub DisplayMessage(ByVal message As String, ByVal messageType As MessageType)
        Dim intMessageTextLength As Double
        ' Taken before the append, so the selection starts at the newline that opens this entry.
        intMessageTextLength = SpiralParent.rtbMessage.Text.Length

        SpiralParent.rtbMessage.AppendText(Environment.NewLine & " - " & message)
        SpiralParent.rtbMessage.SelectionStart = intMessageTextLength
        SpiralParent.rtbMessage.SelectionLength = message.Length + 25

        Select Case messageType
            Case MessageType.ErrorMessage
                SpiralParent.rtbMessage.SelectionColor = Color.Red
            Case MessageType.Warning
                SpiralParent.rtbMessage.SelectionColor = Color.Blue
            Case MessageType.None
                SpiralParent.rtbMessage.SelectionColor = Color.Black
        End Select

        ' Scrolls to the newest entry and repaints at once, so the message shows even while the
        ' caller keeps the UI thread busy.
        SpiralParent.rtbMessage.ScrollToCaret()
        SpiralParent.rtbMessage.Refresh()
    End Sub
    ''' <summary>
    ''' Clears the log tree and refills it from the testresults rows of the current project, sorted
    ''' by test set name. Column 1 is the test set and column 2 the date. ParseExact throws on any
    ''' other date format, and nothing here catches it, so the exception reaches the caller.
    ''' </summary>
    Public Shared Sub RefreshLogs()
        SpiralParent.tvwLogExplorer.Nodes.Clear()
        Dim strSql As String
        Dim objDS
        Dim dtResultsDate As Date
        Dim objSpiralDatabase As New SpiralDatabase

        strSql = "SELECT * FROM testresults where (ProjectID=" & GlobalVariables.ProjectID.ToString & ") order by TestSetName ASC"
        objDS = objSpiralDatabase.Import(strSql)
        ' With no rows, the tree stays empty.
        If objDS.Tables(0).Rows.Count <> 0 Then
            For index As Integer = 0 To objDS.Tables(0).Rows.Count - 1
                ' The dd/MMMM/yyyy format needs a two-digit day, the full month name and a
                ' four-digit year. The invariant culture means month names must be in English.
                dtResultsDate = Date.ParseExact(objDS.Tables(0).Rows(index)(2).ToString, "dd/MMMM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                AddToTree(dtResultsDate, objDS.Tables(0).Rows(index)(1).ToString)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Finds or creates a chain of nodes: year, month name, day number, test set. Each level is
    ''' matched by node Name among direct children only, so calling it twice with the same date and
    ''' test set adds nothing. For example, a result on the 7th of March lands under its year node,
    ''' then a March node, then a node named 7, then the test-set node.
    ''' </summary>
    Public Shared Sub AddToTree(ByVal AddDate As Date, ByVal TestSet As String)
        ' Adds a date to the tree
        Dim addYear As Integer = AddDate.Year
        Dim mainNode As TreeNode
        Dim yearNode As TreeNode
        ' With searchAllChildren set to False only root nodes are checked, so year nodes always
        ' sit at the root.
        Dim userNode() As TreeNode = SpiralParent.tvwLogExplorer.Nodes.Find(addYear.ToString, False)
        If userNode.Length = 0 Then
            ' Create new node 
            userNode = {New System.Windows.Forms.TreeNode(addYear.ToString)}
            userNode(0).Name = addYear.ToString
            SpiralParent.tvwLogExplorer.Nodes.Add(userNode(0))
            mainNode = userNode(0)
        Else
            mainNode = userNode(0)
        End If
        ' Is there a monthnode below the year? 
        Dim addmonth As String = MonthName(AddDate.Month, False)
        ' MonthName uses the current culture, so the month node names follow the user's language.
        Dim monthNode() As TreeNode = mainNode.Nodes.Find(addmonth, False)
        If monthNode.Length = 0 Then
            ' No, so add it
            monthNode = {New System.Windows.Forms.TreeNode(addmonth)}
            monthNode(0).Name = addmonth
            mainNode.Nodes.Add(monthNode(0))
            ' This variable holds the month node, and day nodes are added beneath it.
            yearNode = monthNode(0)
        Else
            ' Yes
            yearNode = monthNode(0)
        End If
        ' Does a date node exist below the month? 
        Dim addDay As String = AddDate.Day
        ' The day is converted without padding, so the 7th is named "7", not "07".
        Dim wantedNodes() As TreeNode = yearNode.Nodes.Find(addDay, False)
        Dim dateNode As TreeNode
        If wantedNodes.Length = 0 Then
            ' No, so add it
            wantedNodes = {New System.Windows.Forms.TreeNode(addDay)}
            wantedNodes(0).Name = addDay
            yearNode.Nodes.Add(wantedNodes(0))
            dateNode = wantedNodes(0)
        Else
            ' Yes
            dateNode = wantedNodes(0)
        End If
        ' Does the test set exist in that date node?
        Dim dayNodeTestSet() As TreeNode = dateNode.Nodes.Find(TestSet, False)
        ' Only the test-set leaf gets an image index. The year, month and day nodes keep the
        ' tree's default.
        If dayNodeTestSet.Length = 0 Then
            dayNodeTestSet = {New System.Windows.Forms.TreeNode(TestSet)}
            dayNodeTestSet(0).Name = TestSet
            dayNodeTestSet(0).ImageIndex = 1
            dayNodeTestSet(0).SelectedImageIndex = 1
            dateNode.Nodes.Add(dayNodeTestSet(0))
        End If
    End Sub
    ''' <summary>
    ''' Builds a one-table DataSet with a row for each log kind (batch script, test script
    ''' component, test script) under the project's Logs folder for the given name, counting the
    ''' result rows of every file in each subfolder. The columns are Table, Passed, Fail, NotRun and
    ''' Total, and every count is stored as a string. A missing subfolder makes GetFiles throw, and
    ''' the exception is not caught here.
    ''' </summary>
    Public Shared Function GetResults(ByVal strFolderName As String) As DataSet
        Dim objDataSet As New DataSet
        Dim dtcTable As DataColumn
        Dim dtbResultsTable As DataTable
        Dim drwDataRow As DataRow

        dtbResultsTable = New DataTable
        dtcTable = New DataColumn("Table")
        dtbResultsTable.Columns.Add(dtcTable)

        dtcTable = New DataColumn("Passed")
        dtbResultsTable.Columns.Add(dtcTable)

        dtcTable = New DataColumn("Fail")
        dtbResultsTable.Columns.Add(dtcTable)

        dtcTable = New DataColumn("NotRun")
        dtbResultsTable.Columns.Add(dtcTable)

        dtcTable = New DataColumn("Total")
        dtbResultsTable.Columns.Add(dtcTable)

        objDataSet.Tables.Add(dtbResultsTable)


        ' The counters are shared by the three log kinds and reset after each summary row is
        ' written.
        Dim intTestPassed As Integer = 0
        Dim intTestFail As Integer = 0
        Dim intTestNotRun As Integer = 0

        Dim objDirectory As DirectoryInfo
        Dim objExcel As New SpiralExcel

        'Batch log directory
        objDirectory = New DirectoryInfo(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\Batch Script Logs")
        ' Each file is imported through SpiralExcel, and its first table must have a Result
        ' column.
        For Each batchScriptFile In objDirectory.GetFiles()
            Dim objLog As New DataSet
            objLog = objExcel.Import(batchScriptFile.FullName)
            For Each objLogRow As DataRow In objLog.Tables(0).Rows
                ' A blank result counts as not run. PASS or FAIL in any letter case counts as
                ' passed or failed. Any other text is not counted at all, so it is also left out
                ' of Total.
                If String.IsNullOrEmpty(objLogRow.Item("Result").ToString) Then
                    intTestNotRun += 1
                Else
                    If objLogRow.Item("Result").ToString.ToUpper = "PASS" Then
                        intTestPassed += 1
                    ElseIf objLogRow.Item("Result").ToString.ToUpper = "FAIL" Then
                        intTestFail += 1
                    End If
                End If
            Next
        Next
        'Consolidate batch script log statistics
        drwDataRow = objDataSet.Tables(0).NewRow
        drwDataRow.Item(0) = "Batch Script Logs"
        drwDataRow.Item(1) = intTestPassed.ToString
        drwDataRow.Item(2) = intTestFail.ToString
        drwDataRow.Item(3) = intTestNotRun.ToString
        ' Total is the sum of the three counters: 4 passed, 1 failed and 2 blank give 7.
        drwDataRow.Item(4) = (intTestPassed + intTestFail + intTestNotRun).ToString
        objDataSet.Tables(0).Rows.Add(drwDataRow)
        intTestPassed = 0
        intTestFail = 0
        intTestNotRun = 0

        'Test component log directory
        objDirectory = New DirectoryInfo(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\Test Script Component Logs")
        For Each testScriptComponentFile In objDirectory.GetFiles()
            Dim objLog As New DataSet
            objLog = objExcel.Import(testScriptComponentFile.FullName)
            For Each objLogRow As DataRow In objLog.Tables(0).Rows
                If String.IsNullOrEmpty(objLogRow.Item("Result").ToString) Then
                    intTestNotRun += 1
                Else
                    If objLogRow.Item("Result").ToString.ToUpper = "PASS" Then
                        intTestPassed += 1
                    ElseIf objLogRow.Item("Result").ToString.ToUpper = "FAIL" Then
                        intTestFail += 1
                    End If
                End If
            Next
        Next

        drwDataRow = objDataSet.Tables(0).NewRow
        drwDataRow.Item(0) = "Test Script Component Logs"
        drwDataRow.Item(1) = intTestPassed.ToString
        drwDataRow.Item(2) = intTestFail.ToString
        drwDataRow.Item(3) = intTestNotRun.ToString
        drwDataRow.Item(4) = (intTestPassed + intTestFail + intTestNotRun).ToString
        objDataSet.Tables(0).Rows.Add(drwDataRow)
        intTestPassed = 0
        intTestFail = 0
        intTestNotRun = 0

        'Test script log directory
        objDirectory = New DirectoryInfo(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\Test Script Logs")
        For Each testScriptFile In objDirectory.GetFiles()
            Dim objLog As New DataSet
            objLog = objExcel.Import(testScriptFile.FullName)
            For Each objLogRow As DataRow In objLog.Tables(0).Rows
                If String.IsNullOrEmpty(objLogRow.Item("Result").ToString) Then
                    intTestNotRun += 1
                Else
                    If objLogRow.Item("Result").ToString.ToUpper = "PASS" Then
                        intTestPassed += 1
                    ElseIf objLogRow.Item("Result").ToString.ToUpper = "FAIL" Then
                        intTestFail += 1
                    End If
                End If
            Next
        Next

        drwDataRow = objDataSet.Tables(0).NewRow
        drwDataRow.Item(0) = "Test Script Logs"
        drwDataRow.Item(1) = intTestPassed.ToString
        drwDataRow.Item(2) = intTestFail.ToString
        drwDataRow.Item(3) = intTestNotRun.ToString
        drwDataRow.Item(4) = (intTestPassed + intTestFail + intTestNotRun).ToString
        objDataSet.Tables(0).Rows.Add(drwDataRow)

        Return objDataSet
    End Function
    ''' <summary>
    ''' Loads the XML map and names a tool from the marker element it contains. The checks run in a
    ''' fixed order and each match overwrites the one before, so the last matching check wins: a
    ''' file with both MTO and Selenium:Objects reports SELENIUM. No match, or any load or parse
    ''' failure, returns an empty string.
    ''' </summary>
    Public Shared Function AutoSelectTestTool(strXMLFileName) As String
        Dim strTestTool As String = String.Empty
        Try
            Dim xmldoc As New XmlDocument
            Dim xmlnode As XmlNodeList
            ' With no resolver, Load does not fetch external DTDs or entities that the file refers
            ' to.
            xmldoc.XmlResolver = Nothing
            xmldoc.Load(strXMLFileName)
            ' GetElementsByTagName matches the qualified name as written, prefix included, so a
            ' file using a different prefix is not matched.
            xmlnode = xmldoc.GetElementsByTagName("qtpRep:Objects")
            If xmlnode.Count > 0 Then
                strTestTool = GlobalFunctions.UFT
            End If
            xmlnode = xmldoc.GetElementsByTagName("MTO")
            If xmlnode.Count > 0 Then
                strTestTool = GlobalFunctions.RFT
            End If
            xmlnode = xmldoc.GetElementsByTagName("UITest")
            If xmlnode.Count > 0 Then
                strTestTool = GlobalFunctions.VSTS
            End If
            xmlnode = xmldoc.GetElementsByTagName("Selenium:Objects")
            If xmlnode.Count > 0 Then
                strTestTool = GlobalFunctions.SELENIUM
            End If
            Return strTestTool
        Catch ex As Exception
            strTestTool = String.Empty
            Return strTestTool
        End Try
    End Function
    ''' <summary>
    ''' Walks the main tabs and closes each one whose title names an object map item in the project
    ''' tree, leaving other tabs open. A tab is closed by selecting it and calling
    ''' SpiralParent.CloseTable, and the loop lowers its upper bound after each close, which depends
    ''' on CloseTable removing the selected tab.
    ''' </summary>
    Public Shared Sub CloseAllObjectMaps()
        Dim intTabCount As Integer = SpiralParent.tabMain.TabPages.Count - 1
        Dim intCtr As Integer = 0
        Do Until intCtr > intTabCount
            Dim strObjectMapName As String = SpiralParent.tabMain.TabPages.Item(intCtr).Text
            'remove the path from objectmapname
            strObjectMapName = strObjectMapName.Substring(strObjectMapName.IndexOf("\") + 1)
            Dim parentNodeArr() As TreeNode
            parentNodeArr = SpiralParent.tvwProjectExplorer.Nodes.Find(strObjectMapName, True)
            ' Only the first match is tested, and it must sit two levels below the Object Map
            ' category (category, then folder, then item).
            If parentNodeArr.Length > 0 Then
                'checks if textobject(node) is a parent for object map items
                If parentNodeArr(0).Parent.Parent.Text = "Object Map" Then
                    SpiralParent.tabMain.SelectedTab = SpiralParent.tabMain.TabPages.Item(intCtr)
                    SpiralParent.CloseTable()
                    ' After a close, the later tabs shift left by one. Stepping back one place, or
                    ' staying at 0, checks the previous tab again: that costs an extra pass but
                    ' skips no tab.
                    intTabCount = intTabCount - 1
                    If intCtr = 0 Then
                        intCtr = 0
                    Else
                        intCtr = intCtr - 1
                    End If
                Else
                    intCtr = intCtr + 1
                End If
            Else
                intCtr = intCtr + 1
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Reorders the day and month of a date string into the current culture's order and pads single
    ''' digits with a zero. The date and the format pattern are split on the same separator, and
    ''' each needs at least three parts. A part whose pattern contains d is taken as the day,
    ''' otherwise one containing m is taken as the month. For example, 3-7-21 with pattern dd-mm-yy
    ''' gives 07/03/ plus the current year under en-US, and 03/07/ plus the current year elsewhere.
    ''' </summary>
    Public Shared Function ConvertDateFormat(dateToConvert As String, currentDateFormat As String, currentDateSeparator As String) As String
        Dim convertedDate As String
        Dim formatItems() As String
        formatItems = dateToConvert.Split(currentDateSeparator)
        Dim currentDateFormatItems() As String
        currentDateFormatItems = currentDateFormat.Split(currentDateSeparator)
        Dim dateMonth As String = String.Empty
        Dim dateDay As String = String.Empty
        ' The year always comes from the clock, never from the input, and a pattern with no d or
        ' no m leaves that part empty.
        Dim dateYear As String = System.DateTime.Now.Year.ToString
        If currentDateFormatItems(0).ToLower.Contains("d") Then
            If formatItems(0).Length < 2 Then
                dateDay = "0" & formatItems(0)
            Else
                dateDay = formatItems(0)
            End If
        ElseIf currentDateFormatItems(0).ToLower.Contains("m") Then
            If formatItems(0).Length < 2 Then
                dateMonth = "0" & formatItems(0)
            Else
                dateMonth = formatItems(0)
            End If
        End If
        If currentDateFormatItems(1).ToLower.Contains("d") Then
            If formatItems(1).Length < 2 Then
                dateDay = "0" & formatItems(1)
            Else
                dateDay = formatItems(1)
            End If
        ElseIf currentDateFormatItems(1).ToLower.Contains("m") Then
            If formatItems(1).Length < 2 Then
                dateMonth = "0" & formatItems(1)
            Else
                dateMonth = formatItems(1)
            End If
        End If

        If currentDateFormatItems(2).ToLower.Contains("d") Then
            If formatItems(2).Length < 2 Then
                dateDay = "0" & formatItems(2)
            Else
                dateDay = formatItems(2)
            End If
        ElseIf currentDateFormatItems(2).ToLower.Contains("m") Then
            If formatItems(2).Length < 2 Then
                dateMonth = "0" & formatItems(2)
            Else
                dateMonth = formatItems(2)
            End If
        End If
        ' The output always uses / whatever the input separator was, and only the en-US tag puts
        ' the month first.
        If Globalization.CultureInfo.CurrentCulture.IetfLanguageTag = "en-US" Then
            convertedDate = dateMonth & "/" & dateDay & "/" & dateYear
        Else
            convertedDate = dateDay & "/" & dateMonth & "/" & dateYear
        End If

        Return convertedDate

    End Function
    ''' <summary>
    ''' Posts a request body synchronously through the WinHTTP COM object and returns the response
    ''' text as a late-bound value. All parameters are untyped and passed straight to the COM calls,
    ''' and any failure is rethrown unchanged.
    ''' </summary>
    Public Shared Function SubmitSOAPRequest(strEndPointURL, strSoapAction, sSOAPRequest, sContentType, sTimeOut)
        Try
            Dim sResponse
            Dim xHttp = CreateObject("WinHttp.WinHttpRequest.5.1")

            ' False makes the call synchronous, so Send blocks until a response arrives or a
            ' timeout fires.
            xHttp.Open("POST", strEndPointURL, False)
            ' Every request goes through the fixed proxy set here, whatever the endpoint.
            xHttp.SetProxy(2, "proxy.example:9097")
            xHttp.setRequestHeader("Content-Type", sContentType)

            ' The SOAPAction header is sent only when an action is given. A Nothing argument
            ' compares equal to "" in Visual Basic, so it also skips the header.
            If strSoapAction <> "" Then
                xHttp.setRequestHeader("SOAPAction", strSoapAction)
            End If

            ' One value serves as the resolve, connect, send and receive timeout, in milliseconds.
            xHttp.SetTimeouts(sTimeOut, sTimeOut, sTimeOut, sTimeOut)
            xHttp.Send(sSOAPRequest)
            ' The response text is returned whatever the HTTP status, so an error reply comes back
            ' to the caller as ordinary text.
            sResponse = xHttp.ResponseText

            Return sResponse
        Catch ex As Exception
            Throw
        End Try
    End Function


End Class
