' A user control that loads one test set's batch results into the grid dgvCycleLogs.
' PopulateGridview resolves the test set ID from its name and date, queries batchresults for that
' ID and the global project ID, and writes one grid row per record.
Imports System.Windows.Forms
Public Class ucCycleLog
    Private strFileName, strLogName, strFullFilePath As String
    Private strMachineName As String
    ''' <summary>
    ''' Database helper used by PopulateGridview both for the ID lookup and for running the query.
    ''' </summary>
    Private objUTAF As New SpiralLibrary.SpiralDatabase
#Region "Properties"

    Public Property MachineName() As String
        Get
            Return strMachineName
        End Get
        Set(ByVal value As String)
            strMachineName = value
        End Set
    End Property
    Public Property LogName() As String
        Get
            Return strLogName
        End Get
        Set(ByVal value As String)
            strLogName = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return strFileName
        End Get
        Set(ByVal value As String)
            strFileName = value
        End Set
    End Property
#End Region
    Public Sub PopulateGridview(ByVal sTestSetName, ByVal sDate)
        Dim dsData As DataSet
        Dim strSqlCommand As String
        Dim iTestSetID As Integer
        iTestSetID = objUTAF.getTestSetID(sTestSetName, sDate)
        ' Every column is selected, but the loop reads fields by position (2 to 5), so the column
        ' order of batchresults decides what each grid column shows.
        strSqlCommand = "SELECT * FROM batchresults where (TestSetID=" & iTestSetID.ToString & " and ProjectID=" & SpiralLibrary.GlobalVariables.ProjectID.ToString & ")"
        dsData = objUTAF.Import(strSqlCommand)
        ' With no matching records the grid is left unchanged.
        If dsData.Tables(0).Rows.Count <> 0 Then
            For iCount = 0 To dsData.Tables(0).Rows.Count - 1
                ' Each new row is then addressed by iCount, which assumes the grid is empty on
                ' entry.
                dgvCycleLogs.Rows.Add()
                ' The first column holds the zero-based record number, so the first record shows
                ' "0".
                dgvCycleLogs.Rows(iCount).Cells(0).Value = iCount.ToString
                dgvCycleLogs.Rows(iCount).Cells(1).Value = dsData.Tables(0).Rows(iCount).Item(2).ToString
                dgvCycleLogs.Rows(iCount).Cells(2).Value = dsData.Tables(0).Rows(iCount).Item(3).ToString
                ' The status is stored in upper case, so "pass" or "Pass" both match below; any
                ' other status keeps the default colour.
                dgvCycleLogs.Rows(iCount).Cells(3).Value = dsData.Tables(0).Rows(iCount).Item(4).ToString.ToUpper
                Select Case dgvCycleLogs.Rows(iCount).Cells(3).Value.ToString.ToUpper
                    Case "PASS"
                        dgvCycleLogs.Rows(iCount).DefaultCellStyle.ForeColor = Color.Green
                    Case "FAIL"
                        dgvCycleLogs.Rows(iCount).DefaultCellStyle.ForeColor = Color.Red
                End Select
                dgvCycleLogs.Rows(iCount).Cells(4).Value = dsData.Tables(0).Rows(iCount).Item(5).ToString
            Next
        End If

    End Sub
End Class
