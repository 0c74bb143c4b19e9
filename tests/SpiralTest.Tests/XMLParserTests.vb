Imports System.Windows.Forms
Imports XMLParser

''' <summary>
''' Drives the object editor through removing one object and adding another, then reads what OK
''' hands back.
''' </summary>
Public Class WebObjPropTests
    <Fact>
    Public Sub OkReturnsTheEditedObjectsAndTheirAttributesInOrder()
        Dim dtObjects As New DataTable
        dtObjects.Columns.Add("DisplayName")
        dtObjects.Columns.Add("RefXpath")
        dtObjects.Columns.Add("Properties")
        dtObjects.Rows.Add("WebEdit::UserName", "//input[@id='user']", "")
        dtObjects.Rows.Add("WebButton::Old", "//button", "")
        Using frmEditor As New WebObjProp("", True, dtObjects, Nothing)
            frmEditor.Show()
            ' Removes the second object, "//button", and then adds a new object, whose attribute
            ' grid becomes the DataSource read below.
            frmEditor.lstObjects.SelectedIndex = 1
            frmEditor.btnRemoveObject.PerformClick()
            frmEditor.btnAddObject.PerformClick()
            Dim dtAttributes As DataTable = frmEditor.dgvAttributes.DataSource
            ' The first two attribute rows are expected to hold the display name and the XPath of
            ' the new object.
            dtAttributes.Rows(0)("Attribute Value") = "WebButton::Login"
            dtAttributes.Rows(1)("Attribute Value") = "//button[@id='login']"
            dtAttributes.Rows.Add("class", "primary")
            frmEditor.btnOK.PerformClick()
            ' After OK, SLIST keeps the surviving object first and the added one second.
            ' ATTRIBUTECHAIN has one row per object, and its "Value XML" carries that object's
            ' values.
            Assert.True(frmEditor.ReturnAllProperties)
            Assert.Equal({"WebEdit::UserName", "WebButton::Login"}, frmEditor.SLIST.Select(Function(o) o.DisplayName).ToArray())
            Assert.Equal("//button[@id='login']", frmEditor.SLIST(1).RefXpath)
            Assert.Equal(2, frmEditor.ATTRIBUTECHAIN.Rows.Count)
            Assert.Contains("//input[@id='user']", frmEditor.ATTRIBUTECHAIN.Rows(0)("Value XML").ToString)
            Assert.Contains("primary", frmEditor.ATTRIBUTECHAIN.Rows(1)("Value XML").ToString)
        End Using
    End Sub
End Class

Public Class XMLSplitTests
    <Fact>
    Public Sub CheckListsTheMatchingNodesAndReportsABadXPath()
        Using frmChecker As New XMLParser.WPF_XML_Split.XMLSplit
            frmChecker.Show()
            frmChecker.txtXML.Text = "<users><user id='1'>Ann</user><user id='2'>Bob</user></users>"
            frmChecker.txtXPath.Text = "//user[@id='2']"
            frmChecker.btnCheck.PerformClick()
            ' Single quotes in the input come back as double quotes, so the node is compared as
            ' serialized XML.
            Assert.Equal({"<user id=""2"">Bob</user>"}, frmChecker.lstNodes.Items.Cast(Of String).ToArray())
            ' The predicate is left unclosed. The checker is expected to clear the list and not
            ' report a match.
            frmChecker.txtXPath.Text = "//user[@id="
            frmChecker.btnCheck.PerformClick()
            Assert.Empty(frmChecker.lstNodes.Items)
            Assert.DoesNotContain("match", frmChecker.lblStatus.Text)
        End Using
    End Sub
End Class
