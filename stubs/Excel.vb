' Stand-in for the Excel COM library (Microsoft.Office.Interop.Excel), which needs Excel on Windows.
' It keeps cell values in memory, SaveAs writes a real .xls through NPOI and Open reads one back.
' Visibility and column widths have no effect here.
Imports NPOI.HSSF.UserModel

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public Property Visible As Boolean
        Public Property UserControl As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        Public Function Range(ByVal sAddress As String) As Range
            ' The address is ignored and the range has no sheet, so reading or setting its Value
            ' throws a NullReferenceException; Excel resolves the address on the active sheet.
            Return New Range(Nothing, 1, 1)
        End Function
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook()
        End Function

        Public Function Open(ByVal sFileName As String) As Workbook
            Dim oBook As New Workbook()
            oBook.Sheets.Items.Clear()
            Using oStream As New IO.FileStream(sFileName, IO.FileMode.Open, IO.FileAccess.Read)
                Dim oSource As New HSSFWorkbook(oStream)
                For s As Integer = 0 To oSource.NumberOfSheets - 1
                    Dim oSheet As New Worksheet(oSource.GetSheetName(s))
                    For Each oRow As NPOI.SS.UserModel.IRow In oSource.GetSheetAt(s)
                        For Each oCell As NPOI.SS.UserModel.ICell In oRow.Cells
                            ' Every cell comes back as its text, so numbers read as strings where
                            ' Excel's Value gives a Double.
                            oSheet.Values(Tuple.Create(oRow.RowNum + 1, oCell.ColumnIndex + 1)) = oCell.ToString()
                        Next
                    Next
                    oBook.Sheets.Items.Add(oSheet)
                Next
            End Using
            Return oBook
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As New Sheets

        Public Sub SaveAs(ByVal sFileName As String)
            Dim oTarget As New HSSFWorkbook()
            For Each oSheet As Worksheet In Sheets.Items
                Dim oTargetSheet = oTarget.CreateSheet(oSheet.Name)
                For Each kvCell In oSheet.Values
                    Dim oRow = If(oTargetSheet.GetRow(kvCell.Key.Item1 - 1), oTargetSheet.CreateRow(kvCell.Key.Item1 - 1))
                    ' Values are written as text cells, whereas Excel saves numbers as numeric
                    ' cells.
                    oRow.CreateCell(kvCell.Key.Item2 - 1).SetCellValue(Convert.ToString(kvCell.Value))
                Next
            Next
            Using oStream As New IO.FileStream(sFileName, IO.FileMode.Create, IO.FileAccess.Write)
                oTarget.Write(oStream)
            End Using
        End Sub
    End Class

    Public Class Sheets
        Friend Items As New List(Of Worksheet) From {New Worksheet("Sheet1")}

        ''' <summary>A sheet by its 1-based index or by its name, in any case.</summary>
        Default Public ReadOnly Property Item(ByVal oIndex As Object) As Worksheet
            Get
                If TypeOf oIndex Is String Then Return Items.First(Function(s) String.Equals(s.Name, oIndex, StringComparison.OrdinalIgnoreCase))
                Return Items(CInt(oIndex) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public Property Name As String
        Friend Values As New SortedDictionary(Of Tuple(Of Integer, Integer), Object)

        Public Sub New(ByVal sName As String)
            Name = sName
        End Sub

        ''' <summary>
        ''' Does nothing, unlike Excel, which activates the sheet.
        ''' </summary>
        Public Sub [Select]()
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly oSheet As Worksheet
        Private ReadOnly iRow, iColumn As Integer

        Public Sub New(ByVal oOwner As Worksheet, ByVal iRowIndex As Integer, ByVal iColumnIndex As Integer)
            oSheet = oOwner
            iRow = iRowIndex
            iColumn = iColumnIndex
        End Sub

        ''' <summary>Cells(n) counts along the first row; Cells(row, column) is one cell.</summary>
        Default Public ReadOnly Property Item(ByVal oRow As Object, Optional ByVal oColumn As Object = Nothing) As Range
            Get
                If oColumn Is Nothing Then Return New Range(oSheet, iRow, iColumn + CInt(oRow) - 1)
                Return New Range(oSheet, iRow + CInt(oRow) - 1, iColumn + CInt(oColumn) - 1)
            End Get
        End Property

        Public Property Value As Object
            Get
                Dim oValue As Object = Nothing
                oSheet.Values.TryGetValue(Tuple.Create(iRow, iColumn), oValue)
                Return oValue
            End Get
            Set(ByVal oValue As Object)
                oSheet.Values(Tuple.Create(iRow, iColumn)) = oValue
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        Public Sub AutoFit()
        End Sub
    End Class
End Namespace
