Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

''' <summary>Reads and writes .xls workbooks: the first row of a sheet holds the column names.</summary>
Public Class SpiralExcel
    ''' <summary>The first sheet of the workbook as a table; empty cells are "".</summary>
    Public Function Import(ByVal sPath As String) As DataSet
        Dim dsResult As New DataSet()
        Dim dtSheet As New DataTable("Sheet1")
        dsResult.Tables.Add(dtSheet)
        Using oStream As New IO.FileStream(sPath, IO.FileMode.Open, IO.FileAccess.Read)
            Dim oSheet As ISheet = New HSSFWorkbook(oStream).GetSheetAt(0)
            Dim oFormatter As New DataFormatter()
            Dim oHeader As IRow = oSheet.GetRow(0)
            If oHeader Is Nothing Then Return dsResult
            For j As Integer = 0 To oHeader.LastCellNum - 1
                Dim sName As String = oFormatter.FormatCellValue(oHeader.GetCell(j))
                If sName = "" OrElse dtSheet.Columns.Contains(sName) Then sName = "Column" & (j + 1)
                dtSheet.Columns.Add(sName)
            Next
            For i As Integer = 1 To oSheet.LastRowNum
                Dim oRow As IRow = oSheet.GetRow(i)
                Dim drNew As DataRow = dtSheet.NewRow()
                For j As Integer = 0 To dtSheet.Columns.Count - 1
                    drNew(j) = If(oRow Is Nothing, "", oFormatter.FormatCellValue(oRow.GetCell(j)))
                Next
                dtSheet.Rows.Add(drNew)
            Next
        End Using
        Return dsResult
    End Function

    ''' <summary>Writes each table as a sheet named after it, its column names in the first row.</summary>
    Public Sub Export(ByVal dsData As DataSet, ByVal sPath As String)
        Dim oBook As New HSSFWorkbook()
        For Each dtTable As DataTable In dsData.Tables
            Dim oSheet As ISheet = oBook.CreateSheet(If(dtTable.TableName = "", "Sheet" & (oBook.NumberOfSheets + 1), dtTable.TableName))
            Dim oHeader As IRow = oSheet.CreateRow(0)
            For j As Integer = 0 To dtTable.Columns.Count - 1
                oHeader.CreateCell(j).SetCellValue(dtTable.Columns(j).ColumnName)
            Next
            For i As Integer = 0 To dtTable.Rows.Count - 1
                Dim oRow As IRow = oSheet.CreateRow(i + 1)
                For j As Integer = 0 To dtTable.Columns.Count - 1
                    oRow.CreateCell(j).SetCellValue(dtTable.Rows(i)(j).ToString())
                Next
            Next
        Next
        Dim sFolder As String = IO.Path.GetDirectoryName(sPath)
        If sFolder <> "" Then IO.Directory.CreateDirectory(sFolder)
        Using oStream As New IO.FileStream(sPath, IO.FileMode.Create, IO.FileAccess.Write)
            oBook.Write(oStream)
        End Using
    End Sub

    ''' <summary>
    ''' In column iCellPosition of the workbook's first sheet: with bIsTableDeleted, returns False
    ''' when a cell still holds sOldValue; otherwise replaces sOldValue by sNewValue and saves.
    ''' </summary>
    Public Function ChangeCellValue(ByVal sPath As String, ByVal iCellPosition As Integer, ByVal sOldValue As String, ByVal sNewValue As String, ByVal bIsTableDeleted As Boolean, ByVal bCanReflectChange As Boolean) As Boolean
        Dim dsData As DataSet = Import(sPath)
        Dim bChanged As Boolean = False
        For Each drRow As DataRow In dsData.Tables(0).Rows
            If iCellPosition < dsData.Tables(0).Columns.Count AndAlso drRow(iCellPosition).ToString() = sOldValue Then
                If bIsTableDeleted Then Return False
                drRow(iCellPosition) = sNewValue
                bChanged = True
            End If
        Next
        If bChanged Then Export(dsData, sPath)
        Return bCanReflectChange
    End Function
End Class
