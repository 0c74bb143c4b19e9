''' <summary>
''' Tests three library classes. The SpiralDatabase tests each start from TestDatabase.NewProject,
''' create folders and items through the class's Add methods or raw SQL, and read them back through
''' its lookups and through Import with plain SQL. They expect lookups of missing items to give 0,
''' empty text or empty lists, and ExecuteSQLQuery to throw on a bad statement. The SpiralExcel test
''' writes a workbook with Export, reads it back with Import with its first row as column names, and
''' then changes one cell with ChangeCellValue. The CryptoEngine test checks only the shape and
''' variation of Encrypt's output.
''' </summary>
Public Class SpiralDatabaseTests
    <Fact>
    Public Sub FolderAndTableAreFoundByNameWithinTheProject()
        Dim oDatabase = TestDatabase.NewProject()
        Assert.Equal("SuperAdmin", oDatabase.getUserRole())
        Assert.Contains(GlobalVariables.ProjectName, oDatabase.getProjectsList())
        oDatabase.AddTestScriptPath("Smoke\Login")
        Dim iPathID As Integer = oDatabase.getPathID("Smoke\Login", "Script")
        Assert.True(iPathID > 0)
        Assert.Equal(iPathID, oDatabase.getTestScriptPathID("Smoke\Login"))
        ' The apostrophe checks that a quote in the name survives both the insert and the lookups.
        oDatabase.AddTestScript("O'Brien", iPathID)
        Assert.Equal({"O'Brien"}, oDatabase.getTestItemsList(iPathID, "Script").ToArray())
        Dim iScriptID As Integer = oDatabase.getTestScriptID("O'Brien")
        Dim dsScript As DataSet = oDatabase.Import("SELECT TestScriptName, FolderPath, Sync FROM testscripts WHERE ID=" & iScriptID)
        Assert.Equal("O'Brien", dsScript.Tables(0).Rows(0)("TestScriptName"))
        ' A newly added script starts with Sync 0.
        Assert.Equal(0, dsScript.Tables(0).Rows(0)("Sync"))
    End Sub

    <Fact>
    Public Sub LookupsOfMissingItemsGiveZeroEmptyTextAndEmptyLists()
        Dim oDatabase = TestDatabase.NewProject()
        Assert.Equal(0, oDatabase.getPathID("NoSuchFolder", "Batch"))
        Assert.Equal(0, oDatabase.getTestDataFileID("NoSuchTable"))
        Assert.Equal("", oDatabase.getALMProjectName(GlobalVariables.ProjectName))
        Assert.Empty(oDatabase.getFoldersList("Environment"))
        Assert.Empty(oDatabase.getTestItemsList(0, "ObjectMap"))
        Assert.Equal(0, oDatabase.Import("SELECT * FROM testscripts WHERE ProjectID=" & GlobalVariables.ProjectID).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ExecuteSQLQueryKeepsBackslashesAndThrowsOnError()
        Dim oDatabase = TestDatabase.NewProject()
        ' The literal ends with a backslash right before its closing quote, and the test expects
        ' the text to be stored exactly as written.
        oDatabase.ExecuteSQLQuery("INSERT INTO testscriptpath (Path,ProjectID) VALUES ('C:\new\'," & GlobalVariables.ProjectID & ")")
        Assert.Equal({"C:\new\"}, oDatabase.getFoldersList("Script").ToArray())
        Assert.ThrowsAny(Of Exception)(Sub() oDatabase.ExecuteSQLQuery("INSERT INTO nosuchtable VALUES (1)"))
    End Sub

    <Fact>
    Public Sub ConnectingToAnUnknownServerFails()
        ' Names under .invalid never resolve, so the connection must fail.
        Assert.False(New SpiralDatabase().ConnectDB("nosuchserver.invalid", "SpiralTest", "", ""))
    End Sub
End Class

Public Class SpiralExcelTests
    <Fact>
    Public Sub ExportedWorkbookReadsBackWithItsHeaderAsColumns()
        Dim sPath As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"), "log.xls")
        Dim dtSheet As New DataTable("Sheet1")
        dtSheet.Columns.Add("Step")
        dtSheet.Columns.Add("Result")
        dtSheet.Rows.Add("Login", "PASS")
        dtSheet.Rows.Add("", "FAIL")
        Dim dsData As New DataSet()
        dsData.Tables.Add(dtSheet)
        Dim oExcel As New SpiralExcel()
        oExcel.Export(dsData, sPath)
        Dim dtRead As DataTable = oExcel.Import(sPath).Tables(0)
        Assert.Equal("Result", dtRead.Columns(1).Caption)
        Assert.Equal(2, dtRead.Rows.Count)
        Assert.Equal("", dtRead.Rows(1)("Step"))
        Assert.Equal("FAIL", dtRead.Rows(1)("Result"))
        ' With an empty new value the call reports False. With "SignIn" it reports True, and the
        ' first cell of the first row reads SignIn afterwards.
        Assert.False(oExcel.ChangeCellValue(sPath, 0, "Login", "", True, True))
        Assert.True(oExcel.ChangeCellValue(sPath, 0, "Login", "SignIn", False, True))
        Assert.Equal("SignIn", oExcel.Import(sPath).Tables(0).Rows(0)(0))
    End Sub
End Class

Public Class CryptoEngineTests
    <Fact>
    Public Sub EncryptHidesThePasswordAndNeverRepeats()
        Dim oCrypto As New CryptoEngine()
        Dim sFirst As String = oCrypto.Encrypt("secret")
        Assert.DoesNotContain("secret", sFirst)
        ' A six-character text encrypts to 32 bytes once Base64-decoded. Because two calls on the
        ' same text differ, each call must mix in something that varies.
        Assert.Equal(32, Convert.FromBase64String(sFirst).Length)
        Assert.NotEqual(sFirst, oCrypto.Encrypt("secret"))
    End Sub
End Class
