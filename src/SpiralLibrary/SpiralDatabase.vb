Imports MySqlConnector

''' <summary>
''' The project's database. ConnectDB keeps the connection details for every instance; each member
''' opens its own connection from them, or runs in the instance's open transaction. Values always
''' travel as parameters.
''' </summary>
Public Class SpiralDatabase
    ''' <summary>
    ''' Shared, so a single successful ConnectDB serves every later instance, and forms can create a
    ''' new SpiralDatabase without connecting. While it is still "", opening a connection fails.
    ''' </summary>
    Private Shared sConnectionString As String = ""
    ''' <summary>
    ''' Per instance. Nothing means no transaction is open, and each statement then opens and closes
    ''' a connection of its own.
    ''' </summary>
    Private oTransaction As MySqlTransaction

    ''' <summary>
    ''' Connects to the server ("host" or "host\INSTANCE") and keeps the details on success. An
    ''' empty user is the integrated login: the current OS user with no password.
    ''' </summary>
    Public Function ConnectDB(ByVal sServer As String, ByVal sDatabase As String, ByVal sUser As String, ByVal sPassword As String) As Boolean
        Try
            Dim oBuilder As New MySqlConnectionStringBuilder()
            ' Only the part before "\" is kept, so "dbhost\INST" connects to "dbhost" and the
            ' instance part is dropped.
            oBuilder.Server = sServer.Split("\"c)(0)
            oBuilder.Database = sDatabase
            If String.IsNullOrEmpty(sUser) Then
                ' The integrated login only sets the OS account name as the user, and no password
                ' is set.
                oBuilder.UserID = Environment.UserName
            Else
                oBuilder.UserID = sUser
                oBuilder.Password = sPassword
            End If
            oBuilder.SslMode = MySqlSslMode.None
            oBuilder.NoBackslashEscapes = True
            ' A five-second timeout, so an unreachable server makes ConnectDB return False
            ' quickly.
            oBuilder.ConnectionTimeout = 5
            ' This is a trial open, disposed at once. The details are stored only after it
            ' succeeds, so a failed attempt leaves the earlier connection string in place.
            Using oConnection As New MySqlConnection(oBuilder.ConnectionString)
                oConnection.Open()
            End Using
            sConnectionString = oBuilder.ConnectionString
            Return True
        Catch ex As Exception
            ' Any failure ends as False, and the exception and its reason are not passed on.
            Return False
        End Try
    End Function

    Private Function OpenConnection() As MySqlConnection
        Dim oConnection As New MySqlConnection(sConnectionString)
        oConnection.Open()
        ' On every new connection, the session mode gets NO_BACKSLASH_ESCAPES, so the server
        ' treats "\" in string literals as an ordinary character. This matches the connector
        ' option set in ConnectDB. The caller owns the returned open connection.
        Using oMode As New MySqlCommand("SET SESSION sql_mode=CONCAT(@@sql_mode,',NO_BACKSLASH_ESCAPES')", oConnection)
            oMode.ExecuteNonQuery()
        End Using
        Return oConnection
    End Function

    ''' <summary>
    ''' Runs the work on a command with the values as @p0, @p1, ...: inside the open transaction, else
    ''' on a connection of its own.
    ''' </summary>
    Private Function WithCommand(Of T)(ByVal sSql As String, ByVal aValues() As Object, ByVal fWork As Func(Of MySqlCommand, T)) As T
        ' A statement inside a transaction must use that transaction's connection. Otherwise a
        ' fresh connection is opened just for this call.
        Dim oConnection As MySqlConnection = If(oTransaction Is Nothing, OpenConnection(), oTransaction.Connection)
        Try
            Using oCommand As New MySqlCommand(sSql, oConnection, oTransaction)
                For i As Integer = 0 To aValues.Length - 1
                    ' Values are named by position: values ("a", 5) become @p0="a" and @p1=5.
                    oCommand.Parameters.AddWithValue("@p" & i, aValues(i))
                Next
                ' fWork must finish all reading before it returns, because the Finally below may
                ' dispose the connection.
                Return fWork(oCommand)
            End Using
        Finally
            ' Only a connection opened here is disposed. The transaction's connection stays open
            ' until EndTransaction.
            If oTransaction Is Nothing Then oConnection.Dispose()
        End Try
    End Function

    Private Function Query(ByVal sSql As String, ByVal ParamArray aValues() As Object) As DataTable
        Return WithCommand(sSql, aValues, Function(oCommand)
                                              Dim dtResult As New DataTable()
                                              Using oReader = oCommand.ExecuteReader()
                                                  ' Load reads every row into memory, so the table can
                                                  ' still be used after the connection closes. Its
                                                  ' columns take the query's column names.
                                                  dtResult.Load(oReader)
                                              End Using
                                              Return dtResult
                                          End Function)
    End Function

    Private Function Scalar(ByVal sSql As String, ByVal ParamArray aValues() As Object) As Integer
        Dim dtResult As DataTable = Query(sSql, aValues)
        ' Both "no row" and NULL give 0. The ID lookups therefore return 0 for "not found", and
        ' COUNT queries return their count.
        If dtResult.Rows.Count = 0 OrElse IsDBNull(dtResult.Rows(0)(0)) Then Return 0
        ' Convert.ToInt32 throws an OverflowException for a value outside the Int32 range.
        Return Convert.ToInt32(dtResult.Rows(0)(0))
    End Function

    Private Function Text(ByVal sSql As String, ByVal ParamArray aValues() As Object) As String
        Dim dtResult As DataTable = Query(sSql, aValues)
        ' "" for no row. A NULL value also gives "", because DBNull.ToString is empty.
        If dtResult.Rows.Count = 0 Then Return ""
        Return dtResult.Rows(0)(0).ToString()
    End Function

    Private Function List(ByVal sSql As String, ByVal ParamArray aValues() As Object) As List(Of String)
        Dim lstResult As New List(Of String)
        For Each oRow As DataRow In Query(sSql, aValues).Rows
            ' Only the first column of each row is kept, and a NULL becomes "".
            lstResult.Add(oRow(0).ToString())
        Next
        Return lstResult
    End Function

    Private Sub Execute(ByVal sSql As String, ByVal ParamArray aValues() As Object)
        ' The affected-row count is discarded. Errors are thrown to the caller.
        WithCommand(sSql, aValues, Function(oCommand) oCommand.ExecuteNonQuery())
    End Sub

    ''' <summary>
    ''' Starts a transaction: this instance's statements run in it until CommitTransaction or
    ''' RollbackTransaction, so a save that deletes rows and writes them again is kept whole.
    ''' </summary>
    Public Sub BeginTransaction()
        ' The opened connection now belongs to the transaction and stays open until
        ' CommitTransaction or RollbackTransaction, so one of them must follow.
        oTransaction = OpenConnection().BeginTransaction()
    End Sub

    Public Sub CommitTransaction()
        ' Call this only after BeginTransaction. With no transaction open, EndTransaction reads
        ' oTransaction.Connection and throws.
        EndTransaction(True)
    End Sub

    ''' <summary>Takes back the statements of the open transaction; False when none is open.</summary>
    Public Function RollbackTransaction() As Boolean
        ' Unlike commit, rollback with no transaction open is harmless and reports False.
        If oTransaction Is Nothing Then Return False
        EndTransaction(False)
        Return True
    End Function

    Private Sub EndTransaction(ByVal bCommit As Boolean)
        Dim oConnection As MySqlConnection = oTransaction.Connection
        Try
            If bCommit Then oTransaction.Commit() Else oTransaction.Rollback()
        Finally
            ' Even if Commit or Rollback throws, the instance goes back to one connection per
            ' statement and the connection is released. The exception still reaches the caller.
            oTransaction = Nothing
            oConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a query and returns one table whose columns carry the database's names. The values
    ''' fill the parameters @p0, @p1, ... of the query.
    ''' </summary>
    Public Function Import(ByVal sSql As String, ByVal ParamArray aValues() As Object) As DataSet
        Dim dsResult As New DataSet()
        ' The result is always one table at Tables(0), which is what callers index.
        dsResult.Tables.Add(Query(sSql, aValues))
        Return dsResult
    End Function

    ''' <summary>Runs a statement with the values of @p0, @p1, ...; an error is thrown to the caller.</summary>
    Public Sub ExecuteSQLQuery(ByVal sSql As String, ByVal ParamArray aValues() As Object)
        Execute(sSql, aValues)
    End Sub

    ' ---- Users and projects ----

    Public Function getUserRole() As String
        ' The current OS user's role, or "" when the user has no row.
        Return Text("SELECT RoleName FROM users WHERE LanID=@p0", Environment.UserName)
    End Function

    Public Function getProjectsList() As List(Of String)
        ' Only projects linked to the current OS user in userprojects, in project ID order.
        Return List("SELECT p.ProjectName FROM projects p JOIN userprojects u ON u.ProjectID=p.ID WHERE u.LanID=@p0 ORDER BY p.ID", Environment.UserName)
    End Function

    Public Function getAllProjectsList() As List(Of String)
        Return List("SELECT ProjectName FROM projects ORDER BY ID")
    End Function

    Public Function getProjectID(ByVal sProjectName As String) As Integer
        ' With repeated names, the lowest ID wins, and 0 means no such project.
        Return Scalar("SELECT ID FROM projects WHERE ProjectName=@p0 ORDER BY ID LIMIT 1", sProjectName)
    End Function

    Public Function getAutomationTool(ByVal sProjectName As String) As String
        ' These project lookups give "" when the name has no row.
        Return Text("SELECT AutomationTool FROM projects WHERE ProjectName=@p0 ORDER BY ID LIMIT 1", sProjectName)
    End Function

    Public Function getALMProjectName(ByVal sProjectName As String) As String
        Return Text("SELECT ALMProjectName FROM projects WHERE ProjectName=@p0 ORDER BY ID LIMIT 1", sProjectName)
    End Function

    Public Function getALMProjectPath(ByVal sProjectName As String) As String
        Return Text("SELECT ALMTestPlanPath FROM projects WHERE ProjectName=@p0 ORDER BY ID LIMIT 1", sProjectName)
    End Function

    ''' <summary>Adds the project with the current tool and gives its creator access.</summary>
    Public Sub AddProject(ByVal sProjectName As String)
        ' The project row is inserted first so that getProjectID can find its new ID. If the name
        ' already existed, that lookup returns the older, lower ID, and the access row points
        ' there.
        Execute("INSERT INTO projects (ProjectName,AutomationTool) VALUES (@p0,@p1)", sProjectName, GlobalVariables.TestingTool)
        Execute("INSERT INTO userprojects (LanID,ProjectID) VALUES (@p0,@p1)", Environment.UserName, getProjectID(sProjectName))
    End Sub

    ' ---- Folders ----

    ''' <summary>The folder table of a kind, with its name column.</summary>
    Private Shared Function FolderTable(ByVal sKind As String) As String
        ' The table name is joined into the SQL text, so only these five fixed names can reach it.
        ' An unknown kind throws before any query runs.
        Select Case sKind
            Case "ObjectMap" : Return "objectmappath"
            Case "TestData" : Return "testdatapath"
            Case "ScriptComponent" : Return "testscriptcomponentpath"
            Case "Script" : Return "testscriptpath"
            Case "Batch" : Return "batchscriptspath"
            Case Else : Throw New ArgumentException("Unknown folder kind " & sKind)
        End Select
    End Function

    Public Function getFoldersList(ByVal sKind As String) As List(Of String)
        ' This overload uses the open project.
        Return getFoldersList(sKind, GlobalVariables.ProjectID)
    End Function

    Public Function getFoldersList(ByVal sKind As String, ByVal iProjectID As Integer) As List(Of String)
        ' "Environment" is handled before FolderTable, which has no case for it and would throw.
        If sKind = "Environment" Then Return List("SELECT EnvironmentName FROM environment WHERE ProjectID=@p0 ORDER BY ID", iProjectID)
        Return List("SELECT Path FROM " & FolderTable(sKind) & " WHERE ProjectID=@p0 ORDER BY ID", iProjectID)
    End Function

    Public Function getPathID(ByVal sFolderName As Object, ByVal sKind As String) As Integer
        Return getPathID(sFolderName, sKind, GlobalVariables.ProjectID)
    End Function

    Public Function getPathID(ByVal sFolderName As Object, ByVal sKind As String, ByVal iProjectID As Integer) As Integer
        ' A Nothing name becomes "", and any other object is compared by its ToString. It returns
        ' 0 when no folder matches.
        Return Scalar("SELECT ID FROM " & FolderTable(sKind) & " WHERE Path=@p0 AND ProjectID=@p1 ORDER BY ID LIMIT 1", If(sFolderName, "").ToString(), iProjectID)
    End Function

    Public Function getTestItemsList(ByVal iPathID As Integer, ByVal sKind As String) As List(Of String)
        Return getTestItemsList(iPathID, sKind, GlobalVariables.ProjectID)
    End Function

    Public Function getTestItemsList(ByVal iPathID As Integer, ByVal sKind As String, ByVal iProjectID As Integer) As List(Of String)
        Dim sSql As String
        Select Case sKind
            Case "ObjectMap" : sSql = "SELECT PageName FROM objectpages WHERE FolderPath=@p0"
            Case "TestData" : sSql = "SELECT TestDataTableName FROM testdata WHERE FolderPath=@p0"
            ' Component rows keep their folder's path ID in ComponentID, as AddTestScriptComponent
            ' writes it, so this kind filters on that column.
            Case "ScriptComponent" : sSql = "SELECT ComponentName FROM testscriptcomponents WHERE ComponentID=@p0"
            Case "Script" : sSql = "SELECT TestScriptName FROM testscripts WHERE FolderPath=@p0"
            Case "Batch" : sSql = "SELECT BatchScriptName FROM batchscripts WHERE FolderPath=@p0"
            Case Else : Throw New ArgumentException("Unknown folder kind " & sKind)
        End Select
        ' Each query ends as "... WHERE FolderPath=@p0 AND ProjectID=@p1 ORDER BY ID", with @p0 as
        ' the path ID.
        Return List(sSql & " AND ProjectID=@p1 ORDER BY ID", iPathID, iProjectID)
    End Function

    Public Function getObjectPathID(ByVal sFolderName As String) As Integer
        ' These wrappers fix the kind and use the open project.
        Return getPathID(sFolderName, "ObjectMap")
    End Function

    Public Function getTestDataPathID(ByVal sFolderName As String) As Integer
        Return getPathID(sFolderName, "TestData")
    End Function

    Public Function getTestScriptComponentPathID(ByVal sFolderName As String) As Integer
        Return getPathID(sFolderName, "ScriptComponent")
    End Function

    Public Function getTestScriptPathID(ByVal sFolderName As String) As Integer
        Return getPathID(sFolderName, "Script")
    End Function

    Public Function getBatchScriptPathID(ByVal sFolderName As String) As Integer
        Return getPathID(sFolderName, "Batch")
    End Function

    Private Sub AddPath(ByVal sKind As String, ByVal sFolderName As String)
        ' The folder is added to the open project with no check for an existing path of the same
        ' name.
        Execute("INSERT INTO " & FolderTable(sKind) & " (Path,ProjectID) VALUES (@p0,@p1)", sFolderName, GlobalVariables.ProjectID)
    End Sub

    Public Sub AddObjectMapPath(ByVal sFolderName As String)
        AddPath("ObjectMap", sFolderName)
    End Sub

    Public Sub AddTestDataFolderPath(ByVal sFolderName As String)
        AddPath("TestData", sFolderName)
    End Sub

    Public Sub AddTestScriptComponentPath(ByVal sFolderName As String)
        AddPath("ScriptComponent", sFolderName)
    End Sub

    Public Sub AddTestScriptPath(ByVal sFolderName As String)
        AddPath("Script", sFolderName)
    End Sub

    Public Sub AddBatchScriptFolderPath(ByVal sFolderName As String)
        AddPath("Batch", sFolderName)
    End Sub

    ' ---- Object map ----

    Public Function getObjectPageID(ByVal sPageName As String, ByVal iToolID As Integer) As Integer
        ' The page is matched by name, tool and open project, and gives 0 when not found.
        Return Scalar("SELECT ID FROM objectpages WHERE PageName=@p0 AND ToolID=@p1 AND ProjectID=@p2 ORDER BY ID LIMIT 1", sPageName, iToolID, GlobalVariables.ProjectID)
    End Function

    Public Function getObjectPageType(ByVal sPageName As String, ByVal iToolID As Integer) As Integer
        Return Scalar("SELECT PageType FROM objectpages WHERE PageName=@p0 AND ToolID=@p1 AND ProjectID=@p2 ORDER BY ID LIMIT 1", sPageName, iToolID, GlobalVariables.ProjectID)
    End Function

    Public Function getObjectPagesList() As List(Of String)
        Return List("SELECT PageName FROM objectpages WHERE ProjectID=@p0 ORDER BY ID", GlobalVariables.ProjectID)
    End Function

    Public Sub AddObjectPage(ByVal sPageName As String, ByVal iToolID As Integer, ByVal iFolderPathID As Integer, ByVal iPageType As Integer)
        Execute("INSERT INTO objectpages (PageName,ProjectID,ToolID,FolderPath,PageType) VALUES (@p0,@p1,@p2,@p3,@p4)", sPageName, GlobalVariables.ProjectID, iToolID, iFolderPathID, iPageType)
    End Sub

    Public Function getObjectPagesCountwithExistingName(ByVal sPageName As String, ByVal iToolID As Integer) As Integer
        ' This counts component steps of the open project whose BrowserPage holds this page name.
        Return Scalar("SELECT COUNT(*) FROM componentsteps WHERE BrowserPage=@p0 AND ProjectID=@p1", sPageName, GlobalVariables.ProjectID)
    End Function

    Public Function getObjectID(ByVal sObjectTypeName As String) As Integer
        ' Object types are looked up across all projects, and 0 means unknown.
        Return Scalar("SELECT ID FROM objects WHERE ObjectName=@p0", sObjectTypeName)
    End Function

    Public Function getActionsList(ByVal iObjectID As Integer) As List(Of String)
        Return List("SELECT Operation FROM operations WHERE ObjectID=@p0 ORDER BY ID", iObjectID)
    End Function

    Public Function getUtilFunctionsList() As List(Of String)
        Return List("SELECT FunctionName FROM utilfunctions ORDER BY ID")
    End Function

    Public Function getUtilFunctionID(ByVal sFunctionName As String) As Integer
        ' 0 when the function name is unknown.
        Return Scalar("SELECT ID FROM utilfunctions WHERE FunctionName=@p0", sFunctionName)
    End Function

    Public Function getUtilActionsList(ByVal iUtilFunctionID As Integer) As List(Of String)
        Return List("SELECT utilOperation FROM utiloperations WHERE UtilFunctionID=@p0 ORDER BY ID", iUtilFunctionID)
    End Function

    ' ---- Test data ----

    Public Function getTestDataFileID(ByVal sTableName As String) As Integer
        ' The lowest matching ID in the open project, or 0.
        Return Scalar("SELECT ID FROM testdata WHERE TestDataTableName=@p0 AND ProjectID=@p1 ORDER BY ID LIMIT 1", sTableName, GlobalVariables.ProjectID)
    End Function

    Public Function getTestDataFilesList() As List(Of String)
        Return List("SELECT TestDataTableName FROM testdata WHERE ProjectID=@p0 ORDER BY ID", GlobalVariables.ProjectID)
    End Function

    Public Function getTestDataColumnList(ByVal iTableID As Integer) As List(Of String)
        ' Columns come in ColID order, which is their position in the table.
        Return List("SELECT ColumnName FROM testdatacolumns WHERE TableID=@p0 AND ProjectID=@p1 ORDER BY ColID", iTableID, GlobalVariables.ProjectID)
    End Function

    Public Function getTestDataNoOfRows(ByVal iTableID As Integer) As Integer
        ' The row count is the number of distinct RowID values. Values with RowIDs 1, 1, 2 make 2
        ' rows.
        Return Scalar("SELECT COUNT(DISTINCT RowID) FROM testdatavalues WHERE TableID=@p0 AND ProjectID=@p1", iTableID, GlobalVariables.ProjectID)
    End Function

    Public Function getTestDataFilesCountwithExistingName(ByVal sTableName As String) As Integer
        ' This counts script steps whose Aruguments column holds the table name.
        Return Scalar("SELECT COUNT(*) FROM scriptsteps WHERE Aruguments=@p0 AND ProjectID=@p1", sTableName, GlobalVariables.ProjectID)
    End Function

    ' ---- Components, scripts and batches ----

    Public Function getTestScriptComponentID(ByVal sComponentName As String, ByVal iPathID As Integer) As Integer
        ' ComponentID holds the folder's path ID, so the same name can exist in different folders.
        Return Scalar("SELECT ID FROM testscriptcomponents WHERE ComponentName=@p0 AND ComponentID=@p1 AND ProjectID=@p2 ORDER BY ID LIMIT 1", sComponentName, iPathID, GlobalVariables.ProjectID)
    End Function

    Public Sub AddTestScriptComponent(ByVal sComponentName As String, ByVal iPathID As Integer)
        Execute("INSERT INTO testscriptcomponents (ComponentName,ComponentID,ProjectID) VALUES (@p0,@p1,@p2)", sComponentName, iPathID, GlobalVariables.ProjectID)
    End Sub

    Public Function getNoOfTestScriptswithName(ByVal sComponentName As String, ByVal sGroupName As String) As Integer
        ' This counts script steps using this component in this group.
        Return Scalar("SELECT COUNT(*) FROM scriptsteps WHERE StepName=@p0 AND ComponentGroupName=@p1 AND ProjectID=@p2", sComponentName, sGroupName, GlobalVariables.ProjectID)
    End Function

    Public Function getNoOfTestScriptComponentPath(ByVal sGroupName As String) As Integer
        Return Scalar("SELECT COUNT(*) FROM scriptsteps WHERE ComponentGroupName=@p0 AND ProjectID=@p1", sGroupName, GlobalVariables.ProjectID)
    End Function

    Public Function getTestScriptID(ByVal sScriptName As String) As Integer
        ' The lowest matching ID in the open project, or 0.
        Return Scalar("SELECT ID FROM testscripts WHERE TestScriptName=@p0 AND ProjectID=@p1 ORDER BY ID LIMIT 1", sScriptName, GlobalVariables.ProjectID)
    End Function

    ''' <summary>The result row of a script within a batch of a test set.</summary>
    Public Function getTestScriptID(ByVal sScriptName As String, ByVal iBatchID As Integer, ByVal iTestSetID As Integer) As Integer
        ' This overload reads testscriptresults rather than testscripts, and its match is not
        ' limited to the open project.
        Return Scalar("SELECT ID FROM testscriptresults WHERE TestScriptName=@p0 AND BatchID=@p1 AND TestSetID=@p2 ORDER BY ID LIMIT 1", sScriptName, iBatchID, iTestSetID)
    End Function

    Public Function getTestScriptList() As List(Of String)
        Return List("SELECT TestScriptName FROM testscripts WHERE ProjectID=@p0 ORDER BY ID", GlobalVariables.ProjectID)
    End Function

    Public Sub AddTestScript(ByVal sScriptName As String, ByVal iPathID As Integer)
        ' No duplicate check is made. A second script of the same name is found by getTestScriptID
        ' only through its lower-ID twin.
        Execute("INSERT INTO testscripts (TestScriptName,ProjectID,FolderPath) VALUES (@p0,@p1,@p2)", sScriptName, GlobalVariables.ProjectID, iPathID)
    End Sub

    Public Function getBatchScriptID(ByVal sBatchName As String) As Integer
        Return Scalar("SELECT ID FROM batchscripts WHERE BatchScriptName=@p0 AND ProjectID=@p1 ORDER BY ID LIMIT 1", sBatchName, GlobalVariables.ProjectID)
    End Function

    Public Sub AddBatchScript(ByVal sBatchName As String, ByVal iPathID As Integer)
        ' No duplicate check is made. A repeated batch name is resolved to the lowest ID by
        ' getBatchScriptID.
        Execute("INSERT INTO batchscripts (BatchScriptName,ProjectID,FolderPath) VALUES (@p0,@p1,@p2)", sBatchName, GlobalVariables.ProjectID, iPathID)
    End Sub

    ' ---- Environments and results ----

    Public Function getEnvironmentID(ByVal sEnvironmentName As String) As Integer
        Return Scalar("SELECT ID FROM environment WHERE EnvironmentName=@p0 AND ProjectID=@p1 ORDER BY ID LIMIT 1", sEnvironmentName, GlobalVariables.ProjectID)
    End Function

    Public Function getTestSetID(ByVal sTestSetName As String, ByVal sRunDate As String) As Integer
        ' RunDate is compared as the given string, so it must match the stored value exactly.
        Return Scalar("SELECT ID FROM testresults WHERE TestSetName=@p0 AND RunDate=@p1 AND ProjectID=@p2 ORDER BY ID LIMIT 1", sTestSetName, sRunDate, GlobalVariables.ProjectID)
    End Function

    Public Function getBatchTestSetID(ByVal sBatchName As String, ByVal iTestSetID As Integer) As Integer
        ' This is not filtered by project. The test set ID already ties the row to one run.
        Return Scalar("SELECT ID FROM batchresults WHERE BatchName=@p0 AND TestSetID=@p1 ORDER BY ID LIMIT 1", sBatchName, iTestSetID)
    End Function
End Class
