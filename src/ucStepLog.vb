''' <summary>
''' Shows the step results of one test script run in the dgvStepLogs grid. PopulateGridview resolves
''' three ids in turn: the test set from parent name and date, the batch test set from test name and
''' that set, and then the script id from the component and both earlier ids. It then queries that
''' script's result rows and copies chosen columns into grid rows, coloring each row by its status.
''' The properties only store and return machine, log and file names.
''' </summary>
Public Class ucStepLog

    Private strFileName As String
    Private strLogName As String
    Private strFullFilePath As String
    Private strMachineName As String
    ''' <summary>
    ''' Data access object; every id lookup and the result query in PopulateGridview go through it.
    ''' </summary>
    Dim objUTAF As New SpiralLibrary.SpiralDatabase


    Public Property MachineName() As String
        Get
            Return Me.strMachineName
        End Get
        Set(ByVal _MachineName As String)
            Me.strMachineName = _MachineName
        End Set
    End Property

    Public Property LogName() As String
        Get
            Return Me.strLogName
        End Get
        Set(ByVal _LogName As String)
            Me.strLogName = _LogName
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return Me.strFileName
        End Get
        Set(ByVal _FileName As String)
            Me.strFileName = _FileName
        End Set
    End Property
    Public Sub PopulateGridview(ByVal sTestComponentName, ByVal sTestName, ByVal sParentName, ByVal sDate)
        Dim strSQLTestComponents As String
        Dim objdata As DataSet
        ' Order matters because each id feeds the next lookup, so the final script id depends on
        ' all four arguments.
        Dim iTestSetID As Integer = objUTAF.getTestSetID(sParentName, sDate)
        Dim iBatchTestSetID As Integer = objUTAF.getBatchTestSetID(sTestName, iTestSetID)
        Dim iTestscriptid As Integer = objUTAF.getTestScriptID(sTestComponentName, iBatchTestSetID, iTestSetID)
        ' All columns are selected, so the cell copies below depend on column positions 4 to 8 of
        ' this table.
        strSQLTestComponents = "SELECT * FROM testscriptcomponentresults where (TestScriptID=" & iTestscriptid.ToString & ")"
        objdata = objUTAF.Import(strSQLTestComponents)
        ' With no rows, the method returns before clearing, so the grid keeps whatever it showed
        ' before.
        If objdata.Tables(0).Rows.Count = 0 Then Exit Sub
        ' The grid shows this run's steps alone, so Rows(i) is the row just added.
        Me.dgvStepLogs.Rows.Clear()
        For i As Integer = 0 To objdata.Tables(0).Rows.Count - 1
            Me.dgvStepLogs.Rows.Add()
            ' The step number is 1-based, so the first result row shows 1.
            dgvStepLogs.Rows(i).Cells(0).Value = i + 1.ToString
            dgvStepLogs.Rows(i).Cells(1).Value = objdata.Tables(0).Rows(i).Item(4).ToString
            dgvStepLogs.Rows(i).Cells(2).Value = objdata.Tables(0).Rows(i).Item(5).ToString
            ' Status is stored upper-cased, so "pass" or "Pass" match the PASS case below; any
            ' other value keeps the default text color.
            dgvStepLogs.Rows(i).Cells(3).Value = objdata.Tables(0).Rows(i).Item(6).ToString.ToUpper
            Select Case dgvStepLogs.Rows(i).Cells(3).Value.ToString.ToUpper
                Case "PASS"
                    dgvStepLogs.Rows(i).DefaultCellStyle.ForeColor = Color.Green
                Case "FAIL"
                    dgvStepLogs.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            End Select
            dgvStepLogs.Rows(i).Cells(4).Value = objdata.Tables(0).Rows(i).Item(7).ToString
            dgvStepLogs.Rows(i).Cells(5).Value = objdata.Tables(0).Rows(i).Item(8).ToString
        Next
    End Sub
End Class
