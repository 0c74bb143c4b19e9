''' <summary>
''' Shows the global runtime test data as name/value rows in a grid, on a form placed near the
''' screen's centre.
''' </summary>
Public Class RunTimeVariables
    Dim strOriginalTool As String
    Dim strOriginalApplicationType As String
    Dim strTool As String = ""
    Dim strApplicationType As String = ""
    Dim isObjectMapLoaded As Boolean = False
    Dim objUTAF As New SpiralLibrary.SpiralDatabase

    Public Sub New()
        Me.InitializeComponent()
        ' Centres the form horizontally, with its top at half the working-area height minus three
        ' quarters of its own height; for an area 1000 high and a form 400 high, the top lands at
        ' 200.
        Me.SetBounds((Screen.GetWorkingArea(Me).Width - Me.Width) / 2, Screen.GetWorkingArea(Me).Height / 2 - 0.75 * Me.Height, Me.Width, Me.Height)
    End Sub
    Private Sub RunTimeVariables_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each key/value pair becomes one grid row, key in the first column and value in the
        ' second, in the collection's enumeration order.
        For Each kvp As KeyValuePair(Of String, String) In SpiralLibrary.GlobalVariables.objRuntimeTestData
            dgvRunTimeVariables.Rows.Add(kvp.Key, kvp.Value)
        Next
    End Sub
End Class
