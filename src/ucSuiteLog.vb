' Fills a grid with the per-script results of one test batch. It looks up the parent test set from
' a name and date, uses that ID to find the batch, then loads the batch's rows from
' testscriptresults. The three properties only store values and are not read by PopulateGridview.
Imports SpiralLibrary
Public Class ucSuiteLog
    Private strFileName As String
    Private strLogName As String
    Private strFullFilePath As String
    Private strMachineName As String
    ''' <summary>
    ''' Database helper used by PopulateGridview for both ID lookups and the results query.
    ''' </summary>
    Dim objUTAF As New SpiralDatabase
    Public Property MachineName() As String
        Get
            Return strMachineName
        End Get
        Set(ByVal myVal As String)
            strMachineName = myVal
        End Set
    End Property
    Public Property LogName() As String
        Get
            Return strLogName
        End Get
        Set(ByVal myVal As String)
            strLogName = myVal
        End Set
    End Property
    Public Property FileName() As String
        Get
            Return strFileName
        End Get
        Set(ByVal myVal As String)
            strFileName = myVal
        End Set
    End Property
    ''' <summary>
    ''' The parameters are untyped, so they arrive as Object. The parent ID must be resolved first
    ''' because the batch lookup needs it.
    ''' </summary>
    Sub PopulateGridview(sTestName, sParentName, sDate)
        Dim Result As DataSet
        Dim sParentID, sBatchID As Integer
        Dim strSql As String
        sParentID = objUTAF.getTestSetID(sParentName, sDate)
        sBatchID = objUTAF.getBatchTestSetID(sTestName, sParentID)
        strSql = "SELECT * FROM testscriptresults where (BatchID=" & sBatchID.ToString & ")"
        Result = objUTAF.Import(strSql)
        ' An empty result adds no grid rows.
        If Not Result.Tables(0).Rows.Count = 0 Then
            For i As Integer = 0 To Result.Tables(0).Rows.Count - 1
                dgvSuiteLogs.Rows.Add()
                ' Cell 0 shows the zero-based row index, for example 0, 1, 2.
                dgvSuiteLogs.Rows(i).Cells(0).Value = i.ToString
                dgvSuiteLogs.Rows(i).Cells(1).Value = Result.Tables(0).Rows(i).Item(3).ToString
                dgvSuiteLogs.Rows(i).Cells(2).Value = Result.Tables(0).Rows(i).Item(4).ToString
                ' The status is upper-cased so that "pass" and "Pass" both match below. Any other
                ' status keeps the default colour.
                dgvSuiteLogs.Rows(i).Cells(3).Value = Result.Tables(0).Rows(i).Item(5).ToString.ToUpper()
                Select Case dgvSuiteLogs.Rows(i).Cells(3).Value.ToString.ToUpper
                    Case "PASS"
                        dgvSuiteLogs.Rows(i).DefaultCellStyle.ForeColor = Color.Green
                    Case "FAIL"
                        dgvSuiteLogs.Rows(i).DefaultCellStyle.ForeColor = Color.Red
                End Select
                dgvSuiteLogs.Rows(i).Cells(4).Value = Result.Tables(0).Rows(i).Item(6).ToString
            Next


        End If
    End Sub
End Class
