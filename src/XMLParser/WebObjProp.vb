Imports System.IO

''' <summary>
''' The object editor of a web object map: each object with its attributes (XML table XMLPUBLIC
''' of "Attribute Name"/"Attribute Value" rows). OK returns the objects in SLIST and their
''' attribute XML, row for row, in ATTRIBUTECHAIN.
''' </summary>
Public Class WebObjProp
    ''' <summary>
    ''' True only after OK has filled SLIST and ATTRIBUTECHAIN; Cancel sets it False, and closing
    ''' the form any other way leaves the default False.
    ''' </summary>
    Public ReturnAllProperties As Boolean = False
    Public SLIST As New List(Of STEPOBJECT)
    Public ATTRIBUTECHAIN As New DataTable
    ''' <summary>
    ''' One attribute table per object, kept at the same index as its caption in lstObjects; add and
    ''' remove change both lists together, so the selected index picks the right table.
    ''' </summary>
    Private lstAttributes As New List(Of DataTable)

    ''' <summary>
    ''' dtObjects needs DisplayName, RefXpath and Properties columns; Properties is parsed as XML
    ''' holding an XMLPUBLIC table, the shape OK writes into ATTRIBUTECHAIN.
    ''' </summary>
    Public Sub New(ByVal sXMLFile As String, ByVal bShowAll As Boolean, ByVal dtObjects As DataTable, ByVal frmOwner As Form)
        InitializeComponent()
        Me.Owner = frmOwner
        ATTRIBUTECHAIN.Columns.Add("Value XML")
        For Each drObject As DataRow In dtObjects.Rows
            AddObject(ReadAttributes(drObject("DisplayName").ToString, drObject("RefXpath").ToString, drObject("Properties").ToString))
        Next
        ' Selecting the first object raises SelectedIndexChanged, which binds its attributes to
        ' the grid.
        If lstObjects.Items.Count > 0 Then lstObjects.SelectedIndex = 0
    End Sub

    ''' <summary>The attribute table of an object: its stored XML, else its name and xpath.</summary>
    Private Function ReadAttributes(ByVal sName As String, ByVal sXpath As String, ByVal sXML As String) As DataTable
        ' Empty or malformed XML throws inside ReadXml, and XML without an XMLPUBLIC table skips
        ' the If; both fall through to a fresh two-row table.
        Try
            Dim dsXML As New DataSet
            dsXML.ReadXml(New StringReader(sXML))
            If dsXML.Tables.Contains("XMLPUBLIC") Then
                Dim dtRead As DataTable = dsXML.Tables("XMLPUBLIC")
                dsXML.Tables.Remove(dtRead)
                Return dtRead
            End If
        Catch ex As Exception
        End Try
        Dim dtNew As New DataTable("XMLPUBLIC")
        dtNew.Columns.Add("Attribute Name")
        dtNew.Columns.Add("Attribute Value")
        ' For example, ReadAttributes("Login", "//input[@id='user']", "") gives the rows
        ' DisplayName = Login and RefXpath = //input[@id='user'].
        dtNew.Rows.Add("DisplayName", sName)
        dtNew.Rows.Add("RefXpath", sXpath)
        Return dtNew
    End Function

    Private Sub AddObject(ByVal dtAttributes As DataTable)
        lstAttributes.Add(dtAttributes)
        lstObjects.Items.Add(AttributeValue(dtAttributes, "DisplayName"))
    End Sub

    Private Shared Function AttributeValue(ByVal dtAttributes As DataTable, ByVal sName As String) As String
        For Each drRow As DataRow In dtAttributes.Rows
            ' Deleted rows are skipped because reading a field of a deleted DataRow throws; the
            ' first live match wins, and a missing name gives "".
            If drRow.RowState <> DataRowState.Deleted AndAlso drRow("Attribute Name").ToString = sName Then Return drRow("Attribute Value").ToString
        Next
        Return ""
    End Function

    Private Sub lstObjects_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstObjects.SelectedIndexChanged
        ' The grid edits the stored table itself, so changes stay with that object when another is
        ' selected.
        dgvAttributes.DataSource = If(lstObjects.SelectedIndex < 0, Nothing, lstAttributes(lstObjects.SelectedIndex))
    End Sub

    Private Sub dgvAttributes_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAttributes.CellEndEdit
        ' Keeps the caption in step with an edited DisplayName; if that row is gone the caption
        ' becomes blank.
        If lstObjects.SelectedIndex >= 0 Then lstObjects.Items(lstObjects.SelectedIndex) = AttributeValue(lstAttributes(lstObjects.SelectedIndex), "DisplayName")
    End Sub

    Private Sub btnAddObject_Click(sender As Object, e As EventArgs) Handles btnAddObject.Click
        ' The number comes from the list size, so with three objects the new one is NewObject4;
        ' nothing checks the name is unused, so after a removal it can match one already listed.
        AddObject(ReadAttributes("NewObject" & (lstObjects.Items.Count + 1), "", ""))
        lstObjects.SelectedIndex = lstObjects.Items.Count - 1
    End Sub

    Private Sub btnRemoveObject_Click(sender As Object, e As EventArgs) Handles btnRemoveObject.Click
        Dim iIndex As Integer = lstObjects.SelectedIndex
        If iIndex < 0 Then Exit Sub
        lstAttributes.RemoveAt(iIndex)
        lstObjects.Items.RemoveAt(iIndex)
        ' Keeps the same position, or the last item when the removed one was last: removing index
        ' 2 of 3 selects index 1.
        If lstObjects.Items.Count > 0 Then lstObjects.SelectedIndex = Math.Min(iIndex, lstObjects.Items.Count - 1)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Commits a cell still being edited so its value is in the table before it is read.
        dgvAttributes.EndEdit()
        SLIST.Clear()
        ATTRIBUTECHAIN.Rows.Clear()
        For Each dtAttributes As DataTable In lstAttributes
            dtAttributes.AcceptChanges()
            Dim oObject As New STEPOBJECT
            oObject.DisplayName = AttributeValue(dtAttributes, "DisplayName")
            oObject.RefXpath = AttributeValue(dtAttributes, "RefXpath")
            ' For names starting with WinImage, RefXpath is taken as Base64 image bytes; text that
            ' is not valid Base64 leaves ObjectImage as DBNull.
            If oObject.DisplayName.StartsWith("WinImage") Then
                Try
                    oObject.ObjectImage = Convert.FromBase64String(oObject.RefXpath)
                Catch ex As FormatException
                End Try
            End If
            SLIST.Add(oObject)
            Dim dsXML As New DataSet
            ' A copy goes in because a DataTable can belong to only one DataSet; adding the stored
            ' table itself would make a second OK throw.
            dsXML.Tables.Add(dtAttributes.Copy())
            Dim oWriter As New StringWriter()
            ' Writes one XMLPUBLIC element per row, which ReadAttributes reads back into the same
            ' two columns.
            dsXML.WriteXml(oWriter)
            ATTRIBUTECHAIN.Rows.Add(oWriter.ToString())
        Next
        ReturnAllProperties = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ReturnAllProperties = False
        Me.Close()
    End Sub
End Class
